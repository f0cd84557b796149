' Drives an RF query screen for one pallet: the user enters or picks a client and pallet number,
' and GetPalletInfo passes them to a clsPalletInfo object, then fills the header text boxes and
' the pallet cartons, pallet items and pallet serials list views from it. Picking a carton and
' pressing select, or opening the carton details tab, runs GetCartonInfo, which reads that carton
' through one of three carton classes chosen by the client's customisation code. Lookup popups
' report back through the Activated event, which acts on the button name saved just before the
' popup opened. Two find boxes search the items and cartons lists, and each remembers its last hit
' so repeated presses walk down the list. Option Compare Text makes every string comparison, Like
' test and Select Case on strings in the form case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports WMS_RF3.modFunctions
Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modSound
Imports WMS_RF3.modUI
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary


Public Class frmQueryPallet


#Region " Variables & Constants"

    '''' IF NEW TAB ADDED HERE, change tabcontrol SelectedIndexChanged event and InitListview sub--------------------
    'Tabs
    Private Const TAB_INFO As Integer = 0
    ''' <summary>
    ''' Tab page indices; they must match the page order in TabControl1, because
    ''' TabControl1_SelectedIndexChanged, btnSelect_PC_Click and GetCartonInfo compare or set
    ''' SelectedIndex with them.
    ''' </summary>
    Private Const TAB_PALLET_ITEMS As Integer = 1
    Private Const TAB_PALLET_CARTONS As Integer = 2
    Private Const TAB_CARTON_DETAILS As Integer = 3
    Private Const TAB_CARTON_SERIALS As Integer = 4
    Private Const TAB_PALLET_SERIALS As Integer = 5


    '' Listview Column Indexes
    '' Pallet Cartons
    Private Const PC_LV_SN As Integer = 0
    ''' <summary>
    ''' Column index of the carton number in ListView_PC; ListView_PD_SelectedIndexChanged reads the
    ''' selected row's carton from this sub-item, which matches the "#", "Carton No" column order
    ''' built in InitListView.
    ''' </summary>
    Private Const PC_LV_CARTON_NO As Integer = 1

    '' Carton Detail
    Private Const CD_LV_ATTR As Integer = 0
    Private Const CD_LV_VALUE As Integer = 1

    '' Carton Serial
    Private Const CS_LV_SN As Integer = 0
    Private Const CS_LV_SERIAL_NO As Integer = 1

    '' Pallet Serial
    Private Const PS_LV_SN As Integer = 0
    Private Const PS_LV_SERIAL_NO As Integer = 1
    Private Const PS_LV_ITEM_NO As Integer = 2

    ''General
    Private m_LastActiveControlName As String

    ''Carton Detail Find text
    Private MatchText_CD As String = ""
    Private MatchRow_CD As Integer = -1

    ''Pallet Cartons Find text
    Private MatchText_PC As String = ""
    ''' <summary>
    ''' Each MatchText and MatchRow pair holds the text and zero-based row of the last Find hit for
    ''' one list; an empty text with row -1 means the next Find starts at the top row.
    ''' </summary>
    Private MatchRow_PC As Integer = -1

    ''Pallet Items Find Text
    Private MatchText_PI As String = ""
    Private MatchRow_PI As Integer = -1

    ''Carton Info
    Private m_SelectedCartonNo As String = ""

    ''' <summary>
    ''' Setting Client writes both the text box and m_ClientInfo.Client, so the data identifier and
    ''' customisation code checks follow the new client; reading returns only the text box.
    ''' </summary>
    Public Property Client() As String
        Get
            Return txtClient.Text
        End Get
        Set(ByVal Value As String)
            txtClient.Text = Value
            m_ClientInfo.Client = Value
        End Set
    End Property

    ''' <summary>
    ''' PalletNo reads and writes only the text box and runs no query, so a caller that sets it must
    ''' call GetPalletInfo to load the pallet.
    ''' </summary>
    Public Property PalletNo() As String
        Get
            Return txtPalletNo.Text
        End Get
        Set(ByVal Value As String)
            txtPalletNo.Text = Value
        End Set
    End Property

    Private m_Initialised As Boolean = True
    ''' <summary>
    ''' Returns the carton number last picked in the Pallet Cartons list, or an empty string before
    ''' any pick.
    ''' </summary>
    Public ReadOnly Property SelectedResult() As String
        Get
            Return m_SelectedResult
        End Get
    End Property
    ''Popup Options
    Private m_CurrentPopup As String = ""
    Private m_SelectedResult As String = ""

    ''Form Vars
    Private m_CallingForm As System.Windows.Forms.Form
    ''' <summary>
    ''' Each query object is created once with empty keys and reused: GetPalletInfo and
    ''' GetCartonInfo assign Client and the pallet or carton number on it and then read its
    ''' properties.
    ''' </summary>
    Private m_PalletInfo As New clsPalletInfo("")
    Private m_CartonInfo As New clsCartonInfo("", "", "")
    Private m_CartonASNInfo As New clsCartonASNInfo("", "")
    Private m_CartonPHInfo As New clsCartonPHInfo("", "")

    ''Table Layouts
    Private m_ClientInfo As New clsClientInfo

#End Region

#Region "Form Event Handlers"

    ''' <summary>
    ''' Runs whenever the form regains focus, including on return from a lookup popup;
    ''' m_LastActiveControlName, set by btnClient_Click or btnPalletNo_Click just before the popup
    ''' opened, says which result to handle. The name is cleared in every case, so an activation
    ''' from any other cause does nothing.
    ''' </summary>
    Private Sub frmQueryPallet_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnClient"
                    m_LastActiveControlName = ""
                    Process_frm_Activated_btnClient(txtClient, txtPalletNo, m_ClientInfo, Me)
                Case "btnPalletNo"
                    m_LastActiveControlName = ""

                    ' A pallet number from the popup triggers a query only when one was actually
                    ' selected and it differs from what is already in the box; picking the same
                    ' pallet again keeps the current screen.
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtPalletNo.Text Then
                            txtPalletNo.Text = g_frmPopup.SelectedResult
                            GetPalletInfo()
                        End If
                    End If
                    g_FocusControl = txtPalletNo

                Case Else
            End Select
            m_LastActiveControlName = ""
        End If

    End Sub

    ''' <summary>
    ''' When MinimizeBox is False, closing the window also runs CloseForm for this form; with
    ''' MinimizeBox True that step is skipped.
    ''' </summary>
    Private Sub frmQueryPallet_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmQueryPallet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' ClosingForm receives the CancelEventArgs, so it is able to cancel the close.
        ClosingForm(Me, e)
    End Sub

    ''' <summary>
    ''' Load order matters: InitListView builds the list view columns before any query can add rows,
    ''' and the client validation may fill txtClient before focus is chosen, so a known client
    ''' starts the cursor in the pallet box and otherwise in the client box.
    ''' </summary>
    Private Sub frmQueryPallet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitFormSize(Me)


        InitMainMenu1(MainMenu1, PanelA, PanelB)

        ' The escape-code setting from g_DeviceInfo is copied to all four entry boxes, including
        ' both find boxes.
        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtToFind_PI.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtToFind_PC.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        'set the column and header width according to the form size
        InitListView()

        ' The carton labels start empty and read "Carton <no>" only once GetCartonInfo has loaded
        ' a carton.
        lbl_CD.Text = ""
        lbl_CS.Text = ""
        '' Start the process of data entry
        Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)
        If clsDebugInfo.DebugEnabled Then
        End If

        If txtClient.Text <> "" Then
            SetFocusTextbox(txtPalletNo, False)

        Else
            SetFocusTextbox(txtClient, False)

        End If

        ' ML_InitCaptions runs last, once every control exists and the list views have their
        ' headers.
        ML_InitCaptions(Me)

    End Sub

#End Region

#Region "Pallet Cartons Tab"

    ''' <summary>
    ''' Finds the next row in ListView_PC whose number or carton text contains the find text. A
    ''' press with the same text as the last hit skips rows up to MatchRow_PC, so each press moves
    ''' down the list, while new text starts from row 0. Example: hits at rows 1 and 4; the first
    ''' press selects row 1, the second selects row 4, the third shows "End of list." and resets, so
    ''' a fourth press selects row 1 again.
    ''' </summary>
    Private Sub btnFind_PD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind_PC.Click

        Dim strToFind As String
        Dim strToFindWC As String

        Dim ColCount As Integer
        Dim iCounter As Integer
        Dim Found As Boolean
        Dim li As ListViewItem
        Dim Count As Integer

        strToFind = txtToFind_PC.Text

        If strToFind = "" Then
            Exit Sub
        End If

        ' Wrapping the text in * makes Like match it anywhere in a cell; characters such as ?, #
        ' and [ in the typed text act as Like pattern characters, not as literals.
        strToFindWC = "*" & strToFind & "*"

        '' Get a count of columns
        With ListView_PC
            ColCount = .Columns.Count
            If ColCount = 0 Then
                Exit Sub
            End If


            ' Count tracks the zero-based row index because For Each gives no index; it starts at
            ' -1 and is raised before each row is checked.
            Count = -1
            Found = False
            For Each li In .Items
                Count += 1
                'check if continueing last match
                If strToFind = MatchText_PC AndAlso Count <= MatchRow_PC Then
                    'we want to start searching past last match this time, so just skip this row and go to the next

                Else
                    If li.Text Like strToFindWC Then Found = True
                    'If item is not found in the primary column, check the other columns if there is one (match on any col)
                    If ColCount > 1 And Not Found Then
                        ' Sub-items 1 to ColCount - 1 are checked, stopping at the first column
                        ' that matches.
                        For iCounter = 1 To ColCount - 1
                            If li.SubItems(iCounter).Text Like strToFindWC Then
                                Found = True
                                Exit For
                            End If
                        Next
                    End If

                    ' Recording the row and the text is what lets the next press with the same
                    ' text resume below this row.
                    If Found Then
                        MatchRow_PC = Count
                        ListView_PC.Items(Count).Selected = True
                        ListView_PC.EnsureVisible(Count)
                        MatchText_PC = strToFind
                        Exit For
                    End If
                End If
            Next
        End With

        If Not Found Then
            ' Text equal to the last hit means earlier matches exist but none further down, so
            ' "End of list." is shown; otherwise the text was never found. Either way the state
            ' resets so the next press starts from the top.
            If MatchText_PC = strToFind Then
                MsgBox("End of list.", MsgBoxStyle.OkOnly, "Find")
            Else
                MsgBox("'" & strToFind & "' not found.", MsgBoxStyle.OkOnly, "Find")
            End If
            MatchRow_PC = -1
            MatchText_PC = ""
        End If

    End Sub

#End Region

#Region "General Tab"

    Private Sub btnClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClient.Click

        ' Saves the button name so frmQueryPallet_Activated applies the popup's client choice when
        ' this form is activated again.
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtPalletNo, g_UserProfile.UserID, "")

    End Sub

    Private Sub txtPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPalletNo.KeyUp

        ' Only Enter acts. DI_ProcessText checks the entry against the client's pallet data
        ' identifier, together with DIEnabledFlag; a False result stops here with the error and
        ' keeps the cursor in the pallet box.
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtPalletNo)
            If Not DI_ProcessText(txtPalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) Then
                Sound_Error()
                ErrorMsgBox("""" & txtPalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                SetFocusTextbox(txtPalletNo, False)
                Exit Sub
            End If

            GetPalletInfo()
        End If

    End Sub

    Private Sub btnQuery_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuery.Click

        GetPalletInfo()

    End Sub
    ''' <summary>
    ''' Loads the pallet named in txtPalletNo for the client in txtClient and fills every
    ''' pallet-level view. It refuses an empty pallet number, clears earlier results while keeping
    ''' both entry boxes, and stops with a message when the pallet comes back without a location. It
    ''' is Public, so it can also be called from outside the form.
    ''' </summary>
    Public Sub GetPalletInfo()

        Dim ItemSerialRowCount As Integer
        Dim ItemListRowCount As Integer

        Dim li As ListViewItem

        Dim strItemNo As String
        Dim strUOM As String
        Dim liUOM As ListViewItem
        Dim strGrade As String

        Dim Count As Integer
        Dim CartonNo As String

        Dim iCounter As Integer


        ' The empty check comes before ClearAll, so a refused query leaves the previous results on
        ' screen.
        If txtPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified!", "Query")
            SetFocusTextbox(txtPalletNo, False)
            Exit Sub
        End If
        ' ClearAll is called without ClearPalletNo, so the pallet number stays; the client stays
        ' too, because the pallet box is known to be non-empty at this point.
        ClearAll()

        strGrade = ""

        strItemNo = ""


        ShowWaitCursor()

        ' The processing mode is set before Client and PalletNo are assigned; once both are set,
        ' Warehouse, Location, Zone and the carton, item and serial lists are read back from
        ' m_PalletInfo.
        m_PalletInfo.ListProcessingMode = clsPalletInfo.ListProcessingModes.All

        m_PalletInfo.Client = txtClient.Text
        m_PalletInfo.PalletNo = txtPalletNo.Text

        HideWaitCursor()

        txtWarehouse.Text = m_PalletInfo.Warehouse
        txtLocation.Text = m_PalletInfo.Location
        txtZone.Text = m_PalletInfo.Zone

        ' An empty location is taken to mean the pallet does not exist; the lists stay empty from
        ' the ClearAll call above.
        If txtLocation.Text = "" Then
            Sound_Attention()
            ErrorMsgBox("Pallet " & txtPalletNo.Text & " does not exist!", "Query")
            SetFocusTextbox(txtPalletNo, False)
            Exit Sub
        End If
        '' Get Cartons grouped by PalletNo Or From Itemlist Data for each Item on the Pallet
        Count = 0

        ' The customisation code chooses which carton number list fills ListView_PC: BELDAVIK or 2
        ' use CartonASNNoList, SOLVIMEX, 1 or CARTONSTOCK use CartonNoList, and any other code,
        ' including an empty one, uses CartonPHNoList. Each row gets a running number and the
        ' carton number.
        Select Case m_ClientInfo.CustomisationCode
            Case "BELDAVIK", "2"
                For Each CartonNo In m_PalletInfo.CartonASNNoList
                    li = New ListViewItem

                    Count = Count + 1

                    li.Text = CStr(Count)
                    li.SubItems.Add(CartonNo)

                    ListView_PC.Items.Add(li)
                Next
            Case "SOLVIMEX", "1", "CARTONSTOCK"
                For Each CartonNo In m_PalletInfo.CartonNoList
                    li = New ListViewItem

                    Count = Count + 1

                    li.Text = CStr(Count)
                    li.SubItems.Add(CartonNo)

                    ListView_PC.Items.Add(li)
                Next
            Case Else
                For Each CartonNo In m_PalletInfo.CartonPHNoList
                    li = New ListViewItem

                    Count = Count + 1

                    li.Text = CStr(Count)
                    li.SubItems.Add(CartonNo)

                    ListView_PC.Items.Add(li)
                Next
        End Select

#Region "Pallet Items Tab"
        ''''''''''''''''''''''''''''''''''''''''''''''''''

        ItemListRowCount = m_PalletInfo.StdItemListCount

        ' Count is not reset after the carton loop, so the # column of the items list continues
        ' from the carton count; with 3 cartons listed, the first item row shows 4.
        If ItemListRowCount > 0 Then
            For iCounter = 0 To ItemListRowCount - 1
                liUOM = New ListViewItem

                Count = Count + 1

                With liUOM

                    .Text = CStr(Count)

                    '' Extract the key fields from the Table eg. Item, UOM, Grade
                    strUOM = m_PalletInfo.Item(iCounter).UOM

                    '' Row values
                    .SubItems.Add(m_PalletInfo.Item(iCounter).ItemNo)
                    ' Sub-items must stay in the same order as the headers built in InitListView,
                    ' 32 columns counting #, because chkShowDetails pairs each value with the
                    ' header at the same index.
                    .SubItems.Add(strUOM)
                    ' Quantities are converted to Decimal and formatted by clsUOM.FormatQty for
                    ' this row's UOM; the two dates below use the user's date format.
                    .SubItems.Add(clsUOM.FormatQty(strUOM, CDec(m_PalletInfo.Item(iCounter).QtyAvail)))
                    .SubItems.Add(clsUOM.FormatQty(strUOM, CDec(m_PalletInfo.Item(iCounter).QtyBooked)))
                    .SubItems.Add(m_PalletInfo.Item(iCounter).Grade)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).BatchNo)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).LotNo)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).CustomLotNo)
                    .SubItems.Add(TextDate(CObj(m_PalletInfo.Item(iCounter).ExpiryDate), g_UserProfile.DateFormat))
                    .SubItems.Add(TextDate(CObj(m_PalletInfo.Item(iCounter).MfgDate), g_UserProfile.DateFormat))
                    .SubItems.Add(m_PalletInfo.Item(iCounter).ItemSize)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).ItemColor)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).ItemClass)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).CountryOrigin)
                    .SubItems.Add(CStr(m_PalletInfo.Item(iCounter).CatchWeight))
                    .SubItems.Add(CStr(m_PalletInfo.Item(iCounter).ItemHeight))
                    .SubItems.Add(CStr(m_PalletInfo.Item(iCounter).ItemWidth))
                    .SubItems.Add(CStr(m_PalletInfo.Item(iCounter).ItemDepth))
                    .SubItems.Add(CStr(m_PalletInfo.Item(iCounter).ItemWeight))
                    .SubItems.Add(m_PalletInfo.Item(iCounter).PPQPacking)
                    .SubItems.Add(CStr(m_PalletInfo.Item(iCounter).PPQQty))
                    .SubItems.Add(m_PalletInfo.Item(iCounter).Supplier)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).Owner)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).UDF1)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).UDF2)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).UDF3)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).UDF4)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).UDF5)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).ItemDescription)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).Client)
                    .SubItems.Add(m_PalletInfo.Item(iCounter).RecNum.ToString)

                End With

                ListView_PI.Items.Add(liUOM)
            Next
        End If

#End Region

        ' Count is reset here, so pallet serial rows are numbered from 1.
        Count = 0

        ItemSerialRowCount = m_PalletInfo.ItemSerialListCount

        If ItemSerialRowCount > 0 Then
            For iCounter = 0 To ItemSerialRowCount - 1
                liUOM = New ListViewItem

                Count = Count + 1

                With liUOM

                    .Text = CStr(Count)
                    '' Row values
                    .SubItems.Add(m_PalletInfo.ItemSerialList(iCounter).SerialNo)
                    .SubItems.Add(m_PalletInfo.ItemSerialList(iCounter).ItemNo)
                End With
                Listview_PS.Items.Add(liUOM)
            Next
        End If

    End Sub

#End Region

#Region "Carton Info"

    ''' <summary>
    ''' Loads the carton held in m_SelectedCartonNo for the current client and fills the carton
    ''' details and carton serials lists, headed by lbl_CD and lbl_CS. It is called only from
    ''' RefreshCartonDetailsPage, after m_SelectedCartonNo has been updated.
    ''' </summary>
    Private Sub GetCartonInfo()

        Dim SerialNo As String
        Dim li As ListViewItem
        Dim Count As Integer

        If txtClient.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "Query")
            SetFocusTextbox(txtClient, False)
            Exit Sub
        End If

        If m_SelectedCartonNo = "" Then
            Sound_Error()
            ErrorMsgBox("Please select a Carton first.", "Query")
            ' Without a carton the user is sent to the Pallet Cartons tab; setting SelectedIndex
            ' raises TabControl1_SelectedIndexChanged, which moves focus to that tab's find box.
            TabControl1.SelectedIndex = TAB_PALLET_CARTONS
            Exit Sub
        End If

        ' Each branch below follows the same order: assign Client and CartonNo on its carton
        ' object, set both labels, clear and refill the detail rows, then clear the serial list.
        ShowWaitCursor()

        ' Each customisation code reads the carton through its own class. Only the "SOLVIMEX"/"1"
        ' branch fills the carton serials list; the other branches leave it empty.
        Select Case m_ClientInfo.CustomisationCode
            Case "BELDAVIK", "2"
                m_CartonASNInfo.Client = txtClient.Text
                m_CartonASNInfo.CartonNo = m_SelectedCartonNo
                lbl_CD.Text = "Carton " & m_SelectedCartonNo
                lbl_CS.Text = "Carton " & m_SelectedCartonNo

                ''Listview_CD
                Listview_CD.Items.Clear()

                AddListviewCD("Item No", m_CartonASNInfo.ItemNo)
                AddListviewCD("Description", m_CartonASNInfo.ItemDescription)
                AddListviewCD("Qty", CStr(m_CartonASNInfo.Qty))
                AddListviewCD("UOM", m_CartonASNInfo.UOM)
                AddListviewCD("Grade", m_CartonASNInfo.Grade)
                AddListviewCD("Batch No", m_CartonASNInfo.BatchNo)
                AddListviewCD("Lot No", m_CartonASNInfo.LotNo)
                AddListviewCD("RecNum", CStr(m_CartonASNInfo.RecNum))

                ''Listview_CS
                ListView_CS.Items.Clear()
            Case "SOLVIMEX", "1"
                '' Carton Info
                m_CartonInfo.Client = txtClient.Text
                m_CartonInfo.CartonNo = m_SelectedCartonNo

                lbl_CD.Text = "Carton " & m_SelectedCartonNo
                lbl_CS.Text = "Carton " & m_SelectedCartonNo

                ''Listview_CD
                Listview_CD.Items.Clear()

                AddListviewCD("Item No", m_CartonInfo.ItemNo)
                AddListviewCD("Description", m_CartonInfo.ItemDescription)
                ' This branch shows the number of serials as the quantity, so a carton with 12
                ' serial numbers shows Qty 12.
                AddListviewCD("Qty", CStr(m_CartonInfo.SerialNoList.Count))
                AddListviewCD("UOM", m_CartonInfo.UOM)
                AddListviewCD("Grade", m_CartonInfo.Grade)
                AddListviewCD("Batch No", m_CartonInfo.BatchNo)
                AddListviewCD("Lot No", m_CartonInfo.LotNo)
                AddListviewCD("RecNum", CStr(m_CartonInfo.RecNum))

                ''Listview_CS
                ListView_CS.Items.Clear()

                ''' Carton Serial
                Count = 0

                '' Clear and reload the list
                For Each SerialNo In m_CartonInfo.SerialNoList
                    ' Serial rows are numbered from 1 in the # column.
                    li = New ListViewItem

                    Count = Count + 1

                    With li
                        .Text = CStr(Count)

                        .SubItems.Add(SerialNo)
                    End With

                    ListView_CS.Items.Add(li)
                Next
            Case Else
                '' Carton Info
                m_CartonPHInfo.Client = txtClient.Text
                m_CartonPHInfo.CartonNo = m_SelectedCartonNo

                lbl_CD.Text = "Carton " & m_SelectedCartonNo
                lbl_CS.Text = "Carton " & m_SelectedCartonNo

                ''Listview_CD
                Listview_CD.Items.Clear()

                AddListviewCD("Item No", m_CartonPHInfo.ItemNo)
                AddListviewCD("Description", m_CartonPHInfo.ItemDescription)
                AddListviewCD("Qty", CStr(m_CartonPHInfo.Qty))
                AddListviewCD("UOM", m_CartonPHInfo.UOM)
                AddListviewCD("Grade", m_CartonPHInfo.Grade)
                AddListviewCD("Batch No", m_CartonPHInfo.BatchNo)
                AddListviewCD("Lot No", m_CartonPHInfo.LotNo)
                AddListviewCD("Item Size", m_CartonPHInfo.ItemSize)
                AddListviewCD("Item Color", m_CartonPHInfo.ItemColor)
                AddListviewCD("Item Class", m_CartonPHInfo.ItemClass)

                ''Listview_CS
                ListView_CS.Items.Clear()
        End Select
        ' The early exits above return before ShowWaitCursor, so every path that shows the wait
        ' cursor reaches this line.
        HideWaitCursor()
    End Sub

    ''' <summary>
    ''' Adds one attribute and value row to Listview_CD; callers clear the list first, so rows
    ''' appear in call order.
    ''' </summary>
    Private Sub AddListviewCD(ByVal InParam As String, ByVal InValue As String)
        Dim li As New ListViewItem
        With li
            .Text = InParam
            .SubItems.Add(InValue)
        End With
        Listview_CD.Items.Add(li)
    End Sub

#End Region

#Region " Panel Events"

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click

        ' Empties the pallet number and all results; ClearAll decides whether the client is
        ' emptied as well.
        ClearAll(True)

    End Sub

#End Region

#Region "Functions and Subs"

    ''' <summary>
    ''' Resets the screen: header boxes, the selected carton and all six list views, and optionally
    ''' the pallet number. The client is cleared only when the pallet box was already empty on
    ''' entry, so Clear works in two steps: the first press empties the pallet number and results,
    ''' the second also empties the client. Focus ends in the pallet box.
    ''' </summary>
    Private Sub ClearAll(Optional ByVal ClearPalletNo As Boolean = False)

        Dim Temp As String

        ' Temp keeps the pallet number as it was on entry, before ClearPalletNo can empty the box.
        Temp = txtPalletNo.Text
        If ClearPalletNo Then
            txtPalletNo.Text = ""
            m_PalletInfo.PalletNo = ""
        End If
        m_SelectedCartonNo = ""

        txtWarehouse.Text = ""
        txtLocation.Text = ""
        txtZone.Text = ""


        '' Clear all listviews
        ListView_PI.Items.Clear()
        ListView_PI_Details.Items.Clear()
        ' Unchecking chkShowDetails raises its CheckStateChanged handler, which brings ListView_PI
        ' back in front of the details list; the handler runs only when the value actually
        ' changes.
        If chkShowDetails.Checked Then
            chkShowDetails.Checked = False
        End If
        ListView_PC.Items.Clear()
        Listview_CD.Items.Clear()
        ListView_CS.Items.Clear()
        Listview_PS.Items.Clear()

        If Temp = "" Then
            txtClient.Text = ""
        End If

        SetFocusTextbox(txtPalletNo, False)

    End Sub


    ''' <summary>
    ''' Rebuilds the columns of each list view and widens it to the tab control's width, keeping its
    ''' height. The column order here fixes the sub-item indexes that GetPalletInfo, GetCartonInfo,
    ''' the find buttons and the details view depend on.
    ''' </summary>
    Private Sub InitListView()
        With ListView_PI
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Item No", -1, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Qty Avail", -1, ""))
                .Add(LV_GridColumnHeader("Qty Booked", -1, ""))
                .Add(LV_GridColumnHeader("Grade", -1, ""))
                .Add(LV_GridColumnHeader("Batch No", -1, ""))
                .Add(LV_GridColumnHeader("Lot No", -1, ""))
                .Add(LV_GridColumnHeader("Cust Lot No", -1, ""))
                .Add(LV_GridColumnHeader("Exp Date", -1, ""))
                .Add(LV_GridColumnHeader("Mfg Date", -1, ""))
                .Add(LV_GridColumnHeader("Size", -1, ""))
                .Add(LV_GridColumnHeader("Color", -1, ""))
                .Add(LV_GridColumnHeader("Class", -1, ""))
                .Add(LV_GridColumnHeader("Country", -1, ""))
                .Add(LV_GridColumnHeader("Catch Wt", -1, ""))
                .Add(LV_GridColumnHeader("Height", -1, ""))
                .Add(LV_GridColumnHeader("Width", -1, ""))
                .Add(LV_GridColumnHeader("Depth", -1, ""))
                .Add(LV_GridColumnHeader("Weight", -1, ""))
                .Add(LV_GridColumnHeader("PPQ Pack", -1, ""))
                .Add(LV_GridColumnHeader("PPQ Qty", -1, ""))
                .Add(LV_GridColumnHeader("Supplier", -1, ""))
                .Add(LV_GridColumnHeader("Owner", -1, ""))
                .Add(LV_GridColumnHeader("UDF1", -1, ""))
                .Add(LV_GridColumnHeader("UDF2", -1, ""))
                .Add(LV_GridColumnHeader("UDF3", -1, ""))
                .Add(LV_GridColumnHeader("UDF4", -1, ""))
                .Add(LV_GridColumnHeader("UDF5", -1, ""))
                .Add(LV_GridColumnHeader("Item Desc", -1, ""))
                .Add(LV_GridColumnHeader("Client", -1, ""))
                .Add(LV_GridColumnHeader("RecNum", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details

            .Size = New Size(TabControl1.Size.Width, ListView_PI.Size.Height)
        End With

        ' The items details list gets Param and Value columns and is sent behind ListView_PI, so
        ' the full items list is what shows until chkShowDetails is checked.
        With ListView_PI_Details
            With .Columns
                .Add(LV_GridColumnHeader("Param", -1, ""))
                .Add(LV_GridColumnHeader("Value", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
            .SendToBack()

        End With
        chkShowDetails.Enabled = True

        ''Listview_PC
        With ListView_PC
            .Items.Clear()

            With .Columns
                .Clear()

                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Carton No", -1, ""))

            End With

            .FullRowSelect = True
            .View = View.Details

            .Size = New Size(TabControl1.Size.Width, ListView_PC.Size.Height)
        End With

        ''Listview_CD
        With Listview_CD
            .Items.Clear()

            With .Columns
                .Clear()

                .Add(LV_GridColumnHeader("Attr", -1, ""))
                .Add(LV_GridColumnHeader("Value", -1, ""))

            End With

            .FullRowSelect = True
            .View = View.Details

            .Size = New Size(TabControl1.Size.Width, Listview_CD.Size.Height)
        End With

        ''Carton Serials Listview
        With ListView_CS
            .Items.Clear()

            With .Columns
                .Clear()

                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Serial No", -1, ""))

            End With

            .FullRowSelect = True
            .View = View.Details

            .Size = New Size(TabControl1.Size.Width, ListView_CS.Size.Height)
        End With

        ''Pallet Serials Listview
        With Listview_PS
            .Items.Clear()

            With .Columns
                .Clear()

                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Serial No", -1, ""))
                .Add(LV_GridColumnHeader("Item No", -1, ""))

            End With

            .FullRowSelect = True
            .View = View.Details

            .Size = New Size(TabControl1.Size.Width, Listview_PS.Size.Height)
        End With

    End Sub

    ''' <summary>
    ''' Stores the carton number of the selected row in m_SelectedResult; with several rows selected
    ''' the last one wins, and an empty selection leaves the previous value in place. Nothing loads
    ''' until the select button or the carton details tab is used.
    ''' </summary>
    Private Sub ListView_PD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_PC.SelectedIndexChanged

        Dim iCounter As Integer

        With ListView_PC

            '' Remember the carton no of the selected row
            For Each iCounter In .SelectedIndices
                m_SelectedResult = .Items(iCounter).SubItems(PC_LV_CARTON_NO).Text
            Next

        End With

    End Sub

    ''' <summary>
    ''' Does nothing until a carton has been picked. Changing the tab afterwards calls
    ''' RefreshCartonDetailsPage again, which then does nothing because the carton numbers already
    ''' match.
    ''' </summary>
    Private Sub btnSelect_PC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect_PC.Click

        If m_SelectedResult = "" Then
            Exit Sub
        End If

        'Order Detail
        RefreshCartonDetailsPage()

        TabControl1.SelectedIndex = TAB_CARTON_DETAILS

    End Sub

    ''' <summary>
    ''' Reloads carton data only when the picked carton differs from the one loaded, so revisiting
    ''' the carton details tab does not query again. m_SelectedCartonNo is updated before
    ''' GetCartonInfo because that method reads it.
    ''' </summary>
    Private Sub RefreshCartonDetailsPage()

        If m_SelectedCartonNo <> m_SelectedResult Then
            m_SelectedCartonNo = m_SelectedResult
            GetCartonInfo()
        End If

    End Sub

    ''' <summary>
    ''' On the Info tab the two menu items become Clear and Query; on the other handled tabs they
    ''' are blanked and disabled, and the menu click handlers also act only on the Info tab.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        Select Case TabControl1.SelectedIndex
            Case TAB_INFO
                '0 General
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Query")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

                SetFocusTextbox(txtPalletNo, False)
            Case TAB_PALLET_CARTONS
                '2 Pallet Cartons
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False

                SetFocusTextbox(txtToFind_PC, False)
            Case TAB_CARTON_DETAILS
                '3 Carton Detail
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False

                ' Opening the carton details tab loads the picked carton if it is not already
                ' shown.
                RefreshCartonDetailsPage()
            Case TAB_CARTON_SERIALS
                '4 Carton Serials

                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False
            Case TAB_PALLET_SERIALS
                '5 Pallet Serials

                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False

        End Select

    End Sub

#End Region

#Region "Form Resize Routines"

    ''' <summary>
    ''' Resizes TabControl1 when SIP's Enabled state changes, except on the WINCE platform or at a
    ''' YScaling of 2.5 or more. The base heights are scaled: at YScaling 2 the height is 370 while
    ''' SIP is enabled and 530 when it is not.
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

#Region "PanelButtons"

    ''' <summary>
    ''' Panel A clears everything including the pallet number and panel B runs the query, the same
    ''' actions as the Clear and Query menu items.
    ''' </summary>
    Private Sub PanelA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll(True)
    End Sub

    Private Sub PanelB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelB.Click
        GetPalletInfo()
    End Sub

#End Region

#Region "MenuButtons"

#Region "MenuButtons"

    ''' <summary>
    ''' Acts only on the Info tab, where this item is captioned Clear; on other tabs it is disabled
    ''' and blank.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If TabControl1.SelectedIndex = TAB_INFO Then
            ClearAll(True)
        End If

    End Sub

    ''' <summary>
    ''' Acts only on the Info tab, where this item is captioned Query.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        If TabControl1.SelectedIndex = TAB_INFO Then
            GetPalletInfo()
        End If

    End Sub

#End Region

#End Region

#Region " Textbox Events"

    ''' <summary>
    ''' The client must pass validation before the pallet lookup popup opens; the popup gets the
    ''' client text and user ID, and the saved button name lets frmQueryPallet_Activated query the
    ''' chosen pallet.
    ''' </summary>
    Private Sub btnPalletNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPalletNo.Click

        If Not Process_btn_Click_ClientInfoValidation(txtClient, m_ClientInfo, Me) Then
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupPalletNos(Me, txtPalletNo, txtClient.Text, g_UserProfile.UserID)

    End Sub

    ''' <summary>
    ''' BoldOff runs on every key release; only Enter processes the text and hands the client and
    ''' pallet boxes to the shared key-up routine.
    ''' </summary>
    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp

        BoldOff(txtClient)

        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtClient)
            Process_txtClient_KeyUp_Event(txtClient, txtPalletNo, m_ClientInfo, Me)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Uses the same find logic as btnFind_PD_Click, but over ListView_PI with MatchText_PI and
    ''' MatchRow_PI as its state, checking all 32 columns, so text in any field such as batch, a UDF
    ''' or the description selects the row.
    ''' </summary>
    Private Sub btnFind_PI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind_PI.Click

        Dim strToFind As String
        Dim strToFindWC As String

        Dim ColCount As Integer
        Dim iCounter As Integer
        Dim Found As Boolean
        Dim li As ListViewItem
        Dim Count As Integer

        strToFind = txtToFind_PI.Text

        If strToFind = "" Then
            Exit Sub
        End If

        strToFindWC = "*" & strToFind & "*"

        '' Get a count of columns
        With ListView_PI
            ColCount = .Columns.Count
            If ColCount = 0 Then
                Exit Sub
            End If


            Count = -1
            Found = False
            For Each li In .Items
                Count += 1
                'check if continueing last match
                If strToFind = MatchText_PI AndAlso Count <= MatchRow_PI Then
                    'we want to start searching past last match this time, so just skip this row and go to the next

                Else
                    If li.Text Like strToFindWC Then Found = True
                    'If item is not found in the primary column, check the other columns if there is one (match on any col)
                    If ColCount > 1 And Not Found Then
                        For iCounter = 1 To ColCount - 1
                            If li.SubItems(iCounter).Text Like strToFindWC Then
                                Found = True
                                Exit For
                            End If
                        Next
                    End If

                    If Found Then
                        MatchRow_PI = Count
                        ListView_PI.Items(Count).Selected = True
                        ListView_PI.EnsureVisible(Count)
                        MatchText_PI = strToFind
                        Exit For
                    End If
                End If
            Next
        End With

        If Not Found Then
            If MatchText_PI = strToFind Then
                MsgBox("End of list.", MsgBoxStyle.OkOnly, "Find")
            Else
                MsgBox("'" & strToFind & "' not found.", MsgBoxStyle.OkOnly, "Find")
            End If
            MatchRow_PI = -1
            MatchText_PI = ""
        End If

    End Sub

    ''' <summary>
    ''' When checked, fills ListView_PI_Details with one row per column of the first selected item,
    ''' pairing each header's text with that row's value, then raises the details list above
    ''' ListView_PI; unchecking swaps them back. With nothing selected, the details list is shown
    ''' empty.
    ''' </summary>
    Private Sub chkShowDetails_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDetails.CheckStateChanged
        Dim CurrentColIndex As Integer
        Dim ColCount As Integer
        Dim CurrentItemIndex As Integer
        Dim li As ListViewItem

        If chkShowDetails.Checked Then
            '' The details must be populated on the fly, but from current listview
            ListView_PI_Details.Items.Clear()

            '' Add Details for currently selected Item
            For Each CurrentItemIndex In ListView_PI.SelectedIndices

                '' First add the column name for the details, and its value
                li = New ListViewItem
                With li
                    .Text = ListView_PI.Columns.Item(0).Text
                    .SubItems.Add(ListView_PI.Items(CurrentItemIndex).Text)
                End With '' li

                ListView_PI_Details.Items.Add(li)

                ' The loop runs over the row's sub-items and takes each name from the column at
                ' the same index, which relies on GetPalletInfo adding values in header order.
                ColCount = ListView_PI.Items(CurrentItemIndex).SubItems.Count
                For CurrentColIndex = 1 To ColCount - 1
                    li = New ListViewItem
                    With li
                        .Text = ListView_PI.Columns.Item(CurrentColIndex).Text
                        .SubItems.Add(ListView_PI.Items(CurrentItemIndex).SubItems(CurrentColIndex).Text)
                    End With '' li

                    ListView_PI_Details.Items.Add(li)
                Next '' CurrentColIndex
                ' Exit For limits the details to the first selected row.
                Exit For
            Next '' For Each CurrentItemIndex

            ListView_PI.SendToBack()
            ListView_PI_Details.BringToFront()

        Else
            ListView_PI_Details.SendToBack()
            ListView_PI.BringToFront()

        End If
    End Sub

    Private Sub txtStatus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZone.TextChanged

    End Sub

    Private Sub txtToFind_PI_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToFind_PI.KeyUp

        ' Enter only runs ProcessText2 on the find text; the search itself runs from btnFind_PI.
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtToFind_PI)
        End If

    End Sub

    Private Sub txtToFind_PC_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToFind_PC.KeyUp
        ' Enter only runs ProcessText2 on the find text; the search itself runs from btnFind_PC.
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtToFind_PC)
        End If
    End Sub
End Class
