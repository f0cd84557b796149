' Drives a serial-number lookup screen: the user gives a client and a serial (typed, scanned or
' picked from a popup), and GetSerialInfo hands client, item and serial to m_SerialInfo and fills
' the general and item boxes from its properties. Scanned input passes Data Identifier checks,
' optional GS1-128 parsing and check-digit verification before the query runs. Popup buttons store
' their own name in m_LastActiveControlName before opening a popup, and the Activated handler
' reads that name afterwards to apply the popup's result. A carton list view has a resumable text
' search whose position is kept in MatchText_CD and MatchRow_CD, and a pallet list view has the
' same search using MatchText_PD and MatchRow_PD. Option Compare Text makes every =, <>, Like and
' Select Case string test here case-insensitive, so a status of "picked" still matches "PICKED".
Option Compare Text

Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Threading
Imports System.Windows.Forms
Imports WMS_RF3_ClassLibrary.clsUtility

Public Class frmQuerySerial
    ''' <summary>
    ''' Tab page indexes as used by TabControl1; SwitchTabPage compares them against
    ''' TabControl1.SelectedIndex.
    ''' </summary>
    Dim TAB_GENERAL_INFO As Integer = 0
    Dim TAB_ITEM_INFO As Integer = 1

    Dim TAB_CARTON_DETAILS As Integer = 2
    Dim TAB_PALLET_DETAILS As Integer = 3
    ''' <summary>
    ''' Highest page index SwitchTabPage accepts; with a value of 1, any target of 2 or 3 (carton or
    ''' pallet details) is turned back to the previous page.
    ''' </summary>
    Dim TAB_LAST As Integer = 1

    ''' <summary>
    ''' Name of the popup button last clicked, set just before its popup opens and read and cleared
    ''' in the Activated handler, so each popup result is applied once.
    ''' </summary>
    Dim m_LastActiveControlName As String

    ''' <summary>
    ''' Search state for the carton list: the text that produced the last hit and the row it hit, or
    ''' "" and -1 when the next search should start from the top.
    ''' </summary>
    Dim MatchText_CD As String = ""
    Dim MatchRow_CD As Integer = -1
    ''' <summary>
    ''' Same search state for the pallet list, kept separately so each list resumes on its own.
    ''' </summary>
    Dim MatchText_PD As String = ""
    Dim MatchRow_PD As Integer = -1
    Dim m_Initialised As Boolean = True
    Dim m_CurrentPopup As String = ""
    Dim m_SelectedResult As String = ""
    Dim m_CallingForm As System.Windows.Forms.Form
    ''' <summary>
    ''' Carton number most recently selected in the pallet list, as stored by
    ''' ListView_PD_SelectedIndexChanged; "" until a row is selected.
    ''' </summary>
    Public ReadOnly Property SelectedResult() As String
        Get
            SelectedResult = m_SelectedResult
        End Get
    End Property

    ''' <summary>
    ''' Page shown before the last switch made by SwitchTabPage, used to send the control back when
    ''' a target page is over the limit.
    ''' </summary>
    Private PreviousTabControlPage As Integer = 0
    Private CurrentTabControlPage As Integer = 0

    Private m_ClientInfo As New clsClientInfo
    ''' <summary>
    ''' Holds the last serial query; GetSerialInfo writes client, item and serial into it, and the
    ''' item popup logic compares its SerialNo with the text box to tell whether the shown data
    ''' still matches the box.
    ''' </summary>
    Private m_SerialInfo As New clsSerialInfo("", "", "", "")

    ''' <summary>
    ''' Runs when the form is activated again, as happens once a popup it opened closes; the stored
    ''' button name decides how the popup's result is applied.
    ''' </summary>
    Private Sub frmQuerySerial_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


        If m_LastActiveControlName <> "" Then

            Select Case m_LastActiveControlName
                Case "btnClient"
                    m_LastActiveControlName = ""
                    ' A True return from the shared client handler means the client was changed,
                    ' so the serial, item and all results are wiped because they belonged to the
                    ' old client.
                    If Process_frm_Activated_btnClient(Me.txtClient, Me.txtSerialNo, m_ClientInfo, Me) Then
                        Me.ClearAll(True)

                    End If
                Case "btnSerialNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' Re-querying only when the picked serial differs avoids clearing and
                        ' reloading the same data again.
                        If g_frmPopup.SelectedResult <> Me.txtSerialNo.Text Then
                            Me.txtSerialNo.Text = g_frmPopup.SelectedResult
                            GetSerialInfo()
                        End If
                    End If
                    g_FocusControl = Me.txtSerialNo
                Case "btnItemNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> Me.txtItemNo.Text Then
                            Me.txtItemNo.Text = g_frmPopup.SelectedResult

                            ' A new item only matters when the shown serial is the one last
                            ' queried and it exists under more than one item; the item then
                            ' narrows the query to one of them.
                            If m_SerialInfo.SerialNo = Me.txtSerialNo.Text And m_SerialInfo.Occurrences > 1 Then
                                m_SerialInfo.ItemNo = Me.txtItemNo.Text
                                GetSerialInfo()
                            End If
                        End If
                    End If
                    g_FocusControl = Me.txtSerialNo
            End Select
            m_LastActiveControlName = ""
        End If
    End Sub

    Private Sub frmQuerySerial_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' CloseForm is only called when the form has no minimize box.
        If Me.MinimizeBox = False Then
            CloseForm(Me)
        End If

    End Sub
    Private Sub frmQuerySerial_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ClosingForm(Me, e)

    End Sub

    ''' <summary>
    ''' Sets up size, menu panels, scan options and list views, then checks any client already in
    ''' the box and puts focus on the serial box when a client is present, otherwise on the client
    ''' box.
    ''' </summary>
    Private Sub frmQuerySerial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Init form size and menus based on the platform
        InitFormSize(Me)

        'Init Panel Buttons
        InitMainMenu1(mainMenu1, PanelA, PanelB)

        ' === INIT CONTROLS ===

        Me.txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        Me.txtSerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        ' Init controls, e.g. listview
        InitListView()

        ' Validating
        Process_frm_Load_ClientValidation(Me.txtClient, m_ClientInfo)

        If Me.txtClient.Text <> "" Then
            SetFocusTextbox(Me.txtSerialNo, False)
        Else
            SetFocusTextbox(Me.txtClient, False)
        End If

        ML_InitCaptions(Me)

    End Sub

    ''' <summary>
    ''' Finds the next carton-list row whose text in any column contains the search text, resuming
    ''' after the last hit when the search text is unchanged. For example, with "AB" hitting row 3,
    ''' the next click skips rows 0 to 3 and tests from row 4; if nothing more matches, "End of
    ''' list." is shown and the state is reset, so the click after that starts again at row 0.
    ''' </summary>
    Private Sub btnFind_CD_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind_CD.Click
        Const NAME_THIS_FUNCTION As String = "frmQuerySerial.btnFind_CD_Click() : "

        Dim column As Integer
        Dim lineitem As ListViewItem
        Dim item As Integer
        Dim LineMatched As Boolean
        Dim ListCount As Integer


        ' get the string that we want to search for
        Dim stFind As String = txtToFind_CD.Text
        Dim stFindX As String
        Dim stFindText As String
        ' An empty search does nothing and leaves the saved search position as it is.
        If stFind = "" Then
            Exit Sub
        End If

        ' make a like pattern to use for the test
        stFindX = "*" + stFind + "*"

        ' start looking
        ' exit early if no columns or rows

        ListCount = Listview_CD.Columns.Count
        If ListCount = 0 Then
            Exit Sub
        End If
        item = -1

        LineMatched = False

        For Each lineitem In Listview_CD.Items

            item = item + 1

            ' skip items already found
            If stFind = MatchText_CD AndAlso item <= MatchRow_CD Then
                ' do nothing
            Else

                ' not matched yet
                ' always check the first column
                stFindText = lineitem.Text
                ' The first column is tested through Text; the remaining columns are read through
                ' SubItems starting at index 1.
                If stFindText Like stFindX Then
                    LineMatched = True
                End If

                ' check remaining columns if needed
                If ListCount > 1 Then
                    If Not LineMatched Then
                        For column = 1 To ListCount - 1

                            stFindText = lineitem.SubItems(column).Text
                            If stFindText Like stFindX Then
                                LineMatched = True
                                Exit For
                            End If
                        Next

                    End If
                End If

                ' handle a match
                If LineMatched Then
                    'indicate matched line
                    MatchRow_CD = item
                    Listview_CD.Items(item).Selected = True
                    Listview_CD.EnsureVisible(item)
                    MatchText_CD = stFind  ' save string that found this match
                    Exit For
                End If
            End If
        Next
        ' Reaching the end with no hit gives "End of list." when this text had matched before,
        ' otherwise "not found", and in both cases the search state is reset.
        If LineMatched = False Then
            If MatchText_CD = stFind Then
                MsgBox("End of list.", MsgBoxStyle.OkOnly, "Find")
            Else
                MsgBox("'" + stFind + "' not found.", MsgBoxStyle.OkOnly, "Find")
            End If
            MatchRow_CD = -1
            MatchText_CD = ""
        End If
    End Sub
    ''' <summary>
    ''' Same resumable search as btnFind_CD_click, applied to the pallet list and its own
    ''' MatchText_PD and MatchRow_PD state.
    ''' </summary>
    Private Sub btnFind_PD_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind_PD.Click
        Const NAME_THIS_FUNCTION As String = "frmQuerySerial.btnFind_PD_Click() : "

        Dim column As Integer
        Dim lineitem As ListViewItem
        Dim item As Integer
        Dim LineMatched As Boolean
        Dim ListCount As Integer


        ' get the string that we want to search for
        Dim stFind As String = txtToFind_PD.Text
        Dim stFindX As String
        Dim stFindText As String
        If stFind = "" Then
            Exit Sub
        End If

        ' make a like pattern to use for the test
        stFindX = "*" + stFind + "*"

        ' start looking
        ' exit early if no columns or rows

        ListCount = ListView_PD.Columns.Count
        If ListCount = 0 Then
            Exit Sub
        End If
        item = -1

        LineMatched = False

        For Each lineitem In ListView_PD.Items

            item = item + 1

            ' skip items already found
            If stFind = MatchText_PD AndAlso item <= MatchRow_PD Then
                ' do nothing
            Else

                ' not matched yet
                ' always check the first column
                stFindText = lineitem.Text
                If stFindText Like stFindX Then
                    LineMatched = True
                End If

                ' check remaining columns if needed
                If ListCount > 1 Then
                    If Not LineMatched Then
                        For column = 1 To ListCount - 1

                            stFindText = lineitem.SubItems(column).Text
                            If stFindText Like stFindX Then
                                LineMatched = True
                                Exit For
                            End If
                        Next

                    End If
                End If

                ' handle a match
                If LineMatched Then
                    'indicate matched line
                    MatchRow_PD = item
                    ListView_PD.Items(item).Selected = True
                    ListView_PD.EnsureVisible(item)
                    MatchText_PD = stFind  ' save string that found this match
                    Exit For
                End If
            End If
        Next
        ' Resetting to -1 and "" makes the next click start again from the first row.
        If LineMatched = False Then
            If MatchText_PD = stFind Then
                MsgBox("End of list.", MsgBoxStyle.OkOnly, "Find")
            Else
                MsgBox("'" + stFind + "' not found.", MsgBoxStyle.OkOnly, "Find")
            End If
            MatchRow_PD = -1
            MatchText_PD = ""
        End If
    End Sub


#Region "Private Sub btnClient_Click(ByVal sender As Object, ByVal e As System.EventArgs)"
    ''' <summary>
    ''' The button name is stored before the popup opens so the Activated handler can apply the
    ''' chosen client when this form is activated again.
    ''' </summary>
    Private Sub btnClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClient.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, Me.txtClient, Me.txtClient, g_UserProfile.UserID, "")
    End Sub
#End Region

    ''' <summary>
    ''' On Enter, cleans and validates the scanned serial and then queries it; any failed check
    ''' sounds an error, shows a message and puts focus back in the serial box without querying.
    ''' </summary>
    Private Sub txtSerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSerialNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(Me.txtSerialNo)
            ' The order is: Data Identifier check, then the empty test, then GS1 parsing, then the
            ' check digit. A failed Data Identifier check leaves the text in place, while a failed
            ' check digit clears it.
            If DI_ProcessText(Me.txtSerialNo, m_ClientInfo.DataIdentifier.DI_SerialNo, m_ClientInfo.DIEnabledFlag) = False Then
                Sound_Error()
                ErrorMsgBox("""" + Me.txtSerialNo.Text + """ must start with Data Identifier """ + m_ClientInfo.DataIdentifier.DI_SerialNo + """!", Me.Text)
                SetFocusTextbox(Me.txtSerialNo, False)
                Exit Sub
            Else
                If Me.txtSerialNo.Text = "" Then
                    Exit Sub
                End If
                If clsGS1_128.ProcessingEnabled = True Then
                    clsGS1_128.Parse(Me.txtSerialNo.Text)
                    clsGS1_128.UpdateSerialNoTextBox(Me.txtSerialNo)
                End If
                ' Flag "Y" or "T" turns verification on, and "T" also passes True as the third
                ' argument of VerifyCheckdigit.
                If m_ClientInfo.SerialCheckdigitFlag = "Y" Or m_ClientInfo.SerialCheckdigitFlag = "T" Then
                    Dim serialnowithcheckdigit As String = Me.txtSerialNo.Text
                    If clsCheckdigit.VerifyCheckdigit(serialnowithcheckdigit, m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.SerialCheckdigitFlag = "T", True, False)) = False Then
                        Sound_Error()
                        ErrorMsgBox(Me.txtSerialNo.Text & " Checkdigit Error!", Me.Text)
                        Me.txtSerialNo.Text = ""
                        SetFocusTextbox(Me.txtSerialNo, False)
                        Exit Sub
                    Else
                        ' When the verified value comes back changed, it replaces the box text
                        ' before the query runs on it.
                        If serialnowithcheckdigit <> Me.txtSerialNo.Text Then
                            Me.txtSerialNo.Text = serialnowithcheckdigit
                        End If
                    End If
                End If
                GetSerialInfo()
            End If

        End If
    End Sub

    Private Sub btnQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuery.Click
        GetSerialInfo()
    End Sub


    ''' <summary>
    ''' Checks that client and serial are given, clears the old results while keeping the serial and
    ''' item boxes, then copies client, item and serial into m_SerialInfo and fills every result box
    ''' from its properties.
    ''' </summary>
    Private Sub GetSerialInfo()


        If Me.txtClient.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", Me.Text)
            SetFocusTextbox(Me.txtClient, False)
            Exit Sub
        End If

        If Me.txtSerialNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Serial No must be specified!", Me.Text)
            SetFocusTextbox(Me.txtSerialNo, False)
            Exit Sub
        End If

        ' ClearAll without arguments keeps the serial and item boxes, so their values can still be
        ' passed to m_SerialInfo below.
        ClearAll()

        m_SerialInfo.Client = Me.txtClient.Text
        m_SerialInfo.ItemNo = Me.txtItemNo.Text
        m_SerialInfo.SerialNo = Me.txtSerialNo.Text

        Me.txtStatus.Text = m_SerialInfo.Status
        Me.txtWarehouse.Text = m_SerialInfo.Warehouse
        Me.txtLocation.Text = m_SerialInfo.Location
        ' The item box is refilled from m_SerialInfo, so an empty item box before the query is
        ' replaced by whatever item the info object reports.
        Me.txtItemNo.Text = m_SerialInfo.ItemNo
        ' A red item button shows the serial occurs more than once; btnItemNo_Click then offers
        ' the items that share this serial.
        If m_SerialInfo.Occurrences > 1 Then
            Me.btnItemNo.ForeColor = System.Drawing.Color.Red
        Else
            Me.btnItemNo.ForeColor = System.Drawing.Color.Black
        End If
        Me.txtItemDescription.Text = m_SerialInfo.ItemDescription
        Me.txtGrade.Text = m_SerialInfo.Grade
        Me.txtBatchNo.Text = m_SerialInfo.BatchNo
        Me.txtLotNo.Text = m_SerialInfo.LotNo
        Me.txtItemSize.Text = m_SerialInfo.ItemSize
        Me.txtItemColor.Text = m_SerialInfo.ItemColor
        Me.txtItemClass.Text = m_SerialInfo.ItemClass

        Me.txtSONo.Text = m_SerialInfo.SONo
        Me.txtPickWONo.Text = m_SerialInfo.PickWONo

        ' For PICKED or DESPATCHED serials the despatch carton and pallet are shown; for every
        ' other status the ordinary carton and pallet fields are used.
        Select Case m_SerialInfo.Status
            Case "PICKED", "DESPATCHED"
                Me.txtCartonNo.Text = m_SerialInfo.CartonNoDespatch
                Me.txtPalletNo.Text = m_SerialInfo.PalletNoDespatch
            Case Else
                Me.txtCartonNo.Text = m_SerialInfo.CartonNo
                Me.txtPalletNo.Text = m_SerialInfo.PalletNo
        End Select

    End Sub

    ''' <summary>
    ''' Fills the carton list with the serial numbers the rf3_query_carton procedure returns for the
    ''' carton in txtCartonNo in SERIAL mode, numbering rows from 1. It returns 0 on every path.
    ''' </summary>
    Private Function RF3_QUERY_CARTON_SERIAL() As Integer

        Dim cmdQuery As New SqlCommand
        Dim drQuery As SqlDataReader = Nothing
        Dim nRecords As Integer

        ' TestConnection is given the command before its type, text and parameters are set.
        TestConnection(cmdQuery)

        cmdQuery.CommandType = CommandType.StoredProcedure
        cmdQuery.CommandText = "rf3_query_carton"

        cmdQuery.Parameters.Add(New SqlParameter("@client", Me.txtClient.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@carton_no", Me.txtCartonNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@mode", "SERIAL"))

        nRecords = 0
        ' When the procedure cannot be run, a single row numbered 1 holding the error text goes
        ' into the list, and the jump skips reading and closing because there is no reader.
        Try

            drQuery = cmdQuery.ExecuteReader

        Catch sqlexp As SqlException

            nRecords = nRecords + 1
            Listview_CD.Items.Add(New ListViewItem(New String() {nRecords, ExceptionMessage("SQL Exception", sqlexp, cmdQuery)}))
            GoTo NoTables

        Catch Exp As Exception

            nRecords = nRecords + 1
            Listview_CD.Items.Add(New ListViewItem(New String() {nRecords, ExceptionMessage("Timeout Error", Exp, cmdQuery)}))

            GoTo NoTables

        End Try

        Try

            ' Each returned row becomes a list row with its running number in the first column and
            ' serial_no in the second; an error part-way through is swallowed, keeping the rows
            ' added so far.
            Do While drQuery.Read

                nRecords = nRecords + 1
                Dim lvItem As New ListViewItem
                With lvItem
                    .Text = nRecords
                    .SubItems.Add(drQuery("serial_no").ToString)
                End With
                Listview_CD.Items.Add(lvItem)
            Loop

        Catch Exp As Exception
        End Try

        Try
            drQuery.Close()
        Catch sqlExp As SqlException
        End Try

NoTables:

        Return 0

    End Function
    Private Function RF3_QUERY_CARTON_SERIAL_ASN() As Integer

        Dim cmdQuery As New SqlCommand
        Dim drQuery As SqlDataReader = Nothing
        Dim nRecords As Integer

        TestConnection(cmdQuery)

        cmdQuery.CommandType = CommandType.StoredProcedure
        cmdQuery.CommandText = "rf3_query_carton"

        cmdQuery.Parameters.Add(New SqlParameter("@client", Me.txtClient.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@carton_no", Me.txtCartonNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@mode", "SERIAL_ASN"))

        nRecords = 0
        Try

            drQuery = cmdQuery.ExecuteReader

        Catch sqlexp As SqlException

            nRecords = nRecords + 1
            Listview_CD.Items.Add(New ListViewItem(New String() {nRecords, ExceptionMessage("SQL Exception", sqlexp, cmdQuery)}))
            GoTo NoTables

        Catch Exp As Exception

            nRecords = nRecords + 1
            Listview_CD.Items.Add(New ListViewItem(New String() {nRecords, ExceptionMessage("Timeout Error", Exp, cmdQuery)}))

            GoTo NoTables

        End Try

        Try

            Do While drQuery.Read

                nRecords = nRecords + 1
                Dim lvItem As New ListViewItem
                With lvItem
                    .Text = nRecords
                    .SubItems.Add(drQuery("serial_no").ToString)
                End With
                Listview_CD.Items.Add(lvItem)
            Loop

        Catch Exp As Exception
        End Try

        Try
            drQuery.Close()
        Catch sqlExp As SqlException
        End Try

NoTables:

        Return 0

    End Function
    Private Function RF3_QUERY_PALLET_CARTON() As Integer

        Dim cmdQuery As New SqlCommand
        Dim drQuery As SqlDataReader = Nothing
        Dim nRecords As Integer

        TestConnection(cmdQuery)

        cmdQuery.CommandType = CommandType.StoredProcedure
        cmdQuery.CommandText = "rf3_query_pallet"

        cmdQuery.Parameters.Add(New SqlParameter("@client", Me.txtClient.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@pallet_no", Me.txtPalletNo.Text))
        cmdQuery.Parameters.Add(New SqlParameter("@mode", "CARTON"))

        nRecords = 0
        Try

            drQuery = cmdQuery.ExecuteReader

        Catch sqlexp As SqlException

            nRecords = nRecords + 1
            ListView_PD.Items.Add(New ListViewItem(New String() {nRecords, ExceptionMessage("SQL Exception", sqlexp, cmdQuery)}))
            GoTo NoTables

        Catch Exp As Exception

            nRecords = nRecords + 1
            ListView_PD.Items.Add(New ListViewItem(New String() {nRecords, ExceptionMessage("Timeout Error", Exp, cmdQuery)}))

            GoTo NoTables

        End Try

        Try

            Do While drQuery.Read

                nRecords = nRecords + 1
                Dim lvItem As New ListViewItem
                With lvItem
                    .Text = nRecords
                    .SubItems.Add(drQuery("carton_no").ToString)
                End With
                ListView_PD.Items.Add(lvItem)
            Loop

        Catch Exp As Exception
        End Try

        Try
            drQuery.Close()
        Catch sqlExp As SqlException
        End Try

NoTables:

        Return 0

    End Function


    ''' <summary>
    ''' The Clear button resets the serial, item and all results, as PanelA and menu item 1 do.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearAll(True)
    End Sub
    ''' <summary>
    ''' With ClearSerialNo True the serial box, item box and item-button color are also reset; focus
    ''' returns to the serial box only when it ends up empty, so a clear done before a query leaves
    ''' focus where it is.
    ''' </summary>
    Private Sub ClearAll(Optional ByVal ClearSerialNo As Boolean = False)

        If ClearSerialNo = True Then
            Me.txtSerialNo.Text = ""
            Me.txtItemNo.Text = ""
            Me.btnItemNo.ForeColor = System.Drawing.Color.Black
        End If
        Me.txtStatus.Text = ""
        Me.txtCartonNo.Text = ""
        Me.txtPalletNo.Text = ""
        Me.txtWarehouse.Text = ""
        Me.txtLocation.Text = ""
        Me.txtItemDescription.Text = ""
        Me.txtGrade.Text = ""
        Me.txtBatchNo.Text = ""
        Me.txtLotNo.Text = ""
        Me.txtItemSize.Text = ""
        Me.txtItemColor.Text = ""
        Me.txtItemClass.Text = ""
        Me.txtSONo.Text = ""
        Me.txtPickWONo.Text = ""

        Me.Listview_CD.Items.Clear()
        Me.ListView_PD.Items.Clear()

        If Me.txtSerialNo.Text = "" Then
            SetFocusTextbox(Me.txtSerialNo, False)
        End If

    End Sub

    ''' <summary>
    ''' Both lists get a row-number column and one value column, full-row selection, details view,
    ''' and the tab control's width.
    ''' </summary>
    Private Sub InitListView()

        With Listview_CD
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Serial No", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
            .Size = New Size(TabControl1.Size.Width, .Size.Height)
        End With

        With ListView_PD
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Carton No", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
            .Size = New Size(TabControl1.Size.Width, .Size.Height)
        End With

    End Sub

    ''' <summary>
    ''' Keeps the second-column value (carton number) of the selected pallet row in
    ''' m_SelectedResult; with several selected rows the last index visited wins.
    ''' </summary>
    Private Sub ListView_PD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_PD.SelectedIndexChanged

        Dim x As Integer
        For Each x In ListView_PD.SelectedIndices

            m_SelectedResult = ListView_PD.Items(x).SubItems(1).Text
        Next

    End Sub

    ''' <summary>
    ''' Nothing happens until a pallet row has been selected; the value is then placed in the serial
    ''' box, the carton list is rebuilt through RF3_QUERY_CARTON_SERIAL, and the carton details page
    ''' is requested.
    ''' </summary>
    Private Sub btnSelect_PD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_PD.Click

        Dim SerialNo As String = txtSerialNo.Text
        If m_SelectedResult <> "" Then
            Me.txtSerialNo.Text = m_SelectedResult
            Me.Listview_CD.Items.Clear()
            RF3_QUERY_CARTON_SERIAL()
            Me.TabControl1.SelectedIndex = TAB_CARTON_DETAILS
        End If

    End Sub

#Region "TabControl1_SelectedIndexChanged"

    ''' <summary>
    ''' Called with False because the control has already changed its index, so SwitchTabPage must
    ''' not set it again.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged


        '==================================
        ' Logic: CONTROL SELECTION ON PAGE
        '==================================
        SwitchTabPage(Me.TabControl1.SelectedIndex, False)

    End Sub
#End Region

#Region "Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer"
    ''' <summary>
    ''' Sets menu state and focus for the target page and records the current and previous page; a
    ''' target above TAB_LAST is not allowed and the control is sent back to the previous page
    ''' instead. For example, moving from page 0 to page 3 sets SelectedIndex back to 0.
    ''' </summary>
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer

        Dim result As Integer


        '==================================
        ' CONTROL SELECTION
        '==================================

        '** LIMIT **
        If InTargetTabPage > TAB_LAST Then
            TabControl1.SelectedIndex = PreviousTabControlPage
            CurrentTabControlPage = PreviousTabControlPage
            GoTo ExitProc
        End If

        '** STANDARD **
        Select Case InTargetTabPage
            ' Clear and Query are enabled only on the general page, matching MenuItem1_Click and
            ' MenuItem2_Click, which act only when index 0 is shown.
            Case TAB_GENERAL_INFO
                MenuItem1.Enabled = True        '- CLEAR
                MenuItem2.Enabled = True        '- QUERY
                SetFocusTextbox(Me.txtSerialNo, False)
            Case TAB_ITEM_INFO
                MenuItem1.Enabled = False       '- CLEAR
                MenuItem2.Enabled = False       '- QUERY
            Case TAB_CARTON_DETAILS
                MenuItem1.Enabled = False       '- CLEAR
                MenuItem2.Enabled = False       '- QUERY

                SetFocusTextbox(Me.txtToFind_CD, False)

            Case TAB_PALLET_DETAILS
                MenuItem1.Enabled = False       '- CLEAR
                MenuItem2.Enabled = False       '- QUERY

                SetFocusTextbox(Me.txtToFind_PD, False)

        End Select

        '** SWITCH TO THE TARGET **
        If InSetSelectedIndexFlag = True Then
            PreviousTabControlPage = CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If
        CurrentTabControlPage = TabControl1.SelectedIndex


ExitProc:
        Return result

    End Function
#End Region

    ''' <summary>
    ''' Resizes the tab control when the on-screen keyboard is shown or hidden, except on WINCE and
    ''' on screens with YScaling of 2.5 or more. For example, YScaling 2 gives a height of 370 with
    ''' the keyboard and 530 without.
    ''' </summary>
    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged

        If g_Platform = "WINCE" Then
            Exit Sub
        End If

        If g_DeviceInfo.YScaling < 2.5 Then
            If Me.SIP.Enabled = True Then
                ' A160
                Me.TabControl1.Height = CInt(185 * g_DeviceInfo.YScaling)
            Else
                ' A160
                Me.TabControl1.Height = CInt(265 * g_DeviceInfo.YScaling)
            End If
        End If

    End Sub

    Private Sub PanelA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll(True)
    End Sub

    Private Sub PanelB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelB.Click
        GetSerialInfo()
    End Sub

    ''' <summary>
    ''' Only clears on the general page, where Clear applies.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If Me.TabControl1.SelectedIndex = 0 Then
            ClearAll(True)
        End If
    End Sub

    ''' <summary>
    ''' Only queries on the general page.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        If Me.TabControl1.SelectedIndex = 0 Then
            GetSerialInfo()
        End If
    End Sub

    ''' <summary>
    ''' A client has to be validated first because the serial popup is filtered by the client and by
    ''' any item already entered.
    ''' </summary>
    Private Sub btnSerialNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSerialNo.Click
        If Process_btn_Click_ClientInfoValidation(Me.txtClient, m_ClientInfo, Me) = False Then
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupSerialNos(Me, Me.txtSerialNo, Me.txtClient.Text, g_UserProfile.UserID, Me.txtItemNo.Text)
    End Sub

    ''' <summary>
    ''' BoldOff runs on every key, and the client is validated and handled only on Enter.
    ''' </summary>
    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        BoldOff(Me.txtClient)
        If e.KeyCode = Keys.Enter Then
            ProcessText2(Me.txtClient)
            Process_txtClient_KeyUp_Event(Me.txtClient, Me.txtSerialNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub txtClient_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClient.TextChanged

    End Sub

    ''' <summary>
    ''' When the shown serial was the last one queried and exists under several items, the popup
    ''' lists just those items; otherwise a product search opens with a LIKE pattern built from the
    ''' item box.
    ''' </summary>
    Private Sub btnItemNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnItemNo.Click
        Dim strPopupCriteria As String

        If Process_btn_Click_ClientInfoValidation(Me.txtClient, m_ClientInfo, Me) = False Then
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        If m_SerialInfo.SerialNo = Me.txtSerialNo.Text And m_SerialInfo.Occurrences > 1 Then
            g_frmPopup.PopupSerialProductList(Me, Me.txtItemNo, m_ClientInfo.Client, m_SerialInfo.SerialNo)
        Else
            If Me.txtItemNo.Text <> "" Then
                ' Text that already holds % or _ is used as the pattern as typed; other text is
                ' wrapped, so "123" becomes "%123%", and an empty box gives "%" for all products.
                If InStr(Me.txtItemNo.Text, "%", CompareMethod.Text) + InStr(Me.txtItemNo.Text, "_", CompareMethod.Text) > 0 Then
                    strPopupCriteria = Me.txtItemNo.Text
                Else
                    strPopupCriteria = "%" + Me.txtItemNo.Text + "%"
                End If
            Else
                strPopupCriteria = "%"
            End If

            g_frmPopup.PopupProductList(Me, Me.txtItemNo, m_ClientInfo.Client, strPopupCriteria, "Y", "1", "Y", "N")
        End If

    End Sub

    ''' <summary>
    ''' On Enter, checks the Data Identifier, then the check digit, then applies optional GS1-128
    ''' parsing and queries; unlike the serial box, the check digit is verified here before GS1
    ''' parsing.
    ''' </summary>
    Private Sub txtItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemNo.KeyUp
        Dim k As Integer = 0
        Dim strItemText As String = ""

        If e.KeyCode = Keys.Enter Then
            ProcessText2(Me.txtItemNo)

            ' The text is saved before DI_ProcessProductText may change the box, so error messages
            ' show what was scanned.
            strItemText = Me.txtItemNo.Text

            k = DI_ProcessProductText(Me.txtItemNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode, m_ClientInfo.Client)

            ' A return of 0 means the text passed; -1 means the Data Identifier prefix is missing,
            ' and any other value is reported as no valid item number.
            If k <> 0 Then

                Sound_Error()
                If k = -1 Then
                    ErrorMsgBox("""" + strItemText + """ must start with Data Identifier """ + m_ClientInfo.DataIdentifier.DI_ItemNo + """!", Me.Text)
                Else
                    ErrorMsgBox("""" + strItemText + """ does not contain a valid Product Item Number!", Me.Text)
                End If
                SetFocusTextbox(Me.txtItemNo, False)

                Exit Sub

            Else
                If Me.txtItemNo.Text = "" Then
                    Exit Sub
                End If
                If m_ClientInfo.ProductCheckdigitFlag = "Y" Or m_ClientInfo.ProductCheckdigitFlag = "T" Then
                    Dim itemnowithcheckdigit As String = Me.txtItemNo.Text
                    If clsCheckdigit.VerifyCheckdigit(itemnowithcheckdigit, m_ClientInfo.SerialCheckdigitType, IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False)) = False Then
                        Sound_Error()
                        ErrorMsgBox(Me.txtItemNo.Text & " Checkdigit Error!", Me.Text)
                        Me.txtItemNo.Text = ""
                        SetFocusTextbox(Me.txtItemNo, False)
                        Exit Sub
                    Else
                        If itemnowithcheckdigit <> Me.txtItemNo.Text Then
                            Me.txtItemNo.Text = itemnowithcheckdigit
                        End If
                    End If
                End If
                If clsGS1_128.ProcessingEnabled = True Then
                    clsGS1_128.Parse(Me.txtItemNo.Text)
                    clsGS1_128.UpdateItemNoTextBox(Me.txtItemNo)
                End If

                ' Runs the query with the new item, so a serial shared by several items is looked
                ' up for this item.
                GetSerialInfo()


            End If
        End If
    End Sub

    Private Sub txtItemNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemNo.TextChanged

    End Sub
    Private Sub txtSerialNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerialNo.TextChanged

    End Sub
End Class
