Imports WMS_RF3_ControlLibrary

''' <summary>
''' Lists the client's pallets (or cartons) holding an item in the user's warehouse, with their
''' locations, and hands the one chosen back, with the same contract as frmSelectByLocation. A caller that has
''' already placed the focus sets CallingFormFocusControlHandled on its Activated, and then
''' CallingFormAlternateFocusControl, if given, receives the focus.
''' </summary>
Public Class frmSelectByItem

    ''' <summary>
    ''' PALLET lists pallet numbers and CARTON lists carton numbers. Both come from stock joined to
    ''' pallet.
    ''' </summary>
    Public Enum BinTypeEnum
        PALLET = 0
        CARTON = 1
    End Enum

    ''' <summary>
    ''' ShowForm reads this for the captions and GetList reads it to choose the bin column, so set
    ''' it before ShowForm to keep the headers and rows matching.
    ''' </summary>
    Private m_BinType As BinTypeEnum = BinTypeEnum.PALLET
    Private m_Client As String = ""
    Private m_CartonMethod As String = ""
    Private m_CallingForm As Form = Nothing
    Private m_CallingFormFocusControl As Control = Nothing
    ''' <summary>
    ''' The caller sets this in its Activated handler. While it is True, ReturnToCallingForm skips
    ''' CallingFormFocusControl, and it is reset to False on each return.
    ''' </summary>
    Private m_CallingFormFocusControlHandled As Boolean = False
    ''' <summary>
    ''' Focused only while CallingFormFocusControlHandled is True.
    ''' </summary>
    Private m_CallingFormAlternateFocusControl As Control = Nothing
    ''' <summary>
    ''' True only after SelectItem. SelectCancel, the close handler and ShowForm all set it to
    ''' False.
    ''' </summary>
    Private m_Selected As Boolean = False
    ''' <summary>
    ''' Holds the text of column 1 of the chosen row, which is the bin number.
    ''' </summary>
    Private m_SelectedResult As String = ""

    Public Property BinType() As BinTypeEnum
        Get
            Return m_BinType
        End Get
        Set(ByVal Value As BinTypeEnum)
            m_BinType = Value
        End Set
    End Property

    Public Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal Value As String)
            m_Client = Value
        End Set
    End Property

    Public Property CartonMethod() As String
        Get
            Return m_CartonMethod
        End Get
        Set(ByVal Value As String)
            m_CartonMethod = Value
        End Set
    End Property

    Public Property CallingForm() As Form
        Get
            Return m_CallingForm
        End Get
        Set(ByVal Value As Form)
            m_CallingForm = Value
        End Set
    End Property

    Public Property CallingFormFocusControl() As Control
        Get
            Return m_CallingFormFocusControl
        End Get
        Set(ByVal Value As Control)
            m_CallingFormFocusControl = Value
        End Set
    End Property

    Public Property CallingFormFocusControlHandled() As Boolean
        Get
            Return m_CallingFormFocusControlHandled
        End Get
        Set(ByVal Value As Boolean)
            m_CallingFormFocusControlHandled = Value
        End Set
    End Property

    Public Property CallingFormAlternateFocusControl() As Control
        Get
            Return m_CallingFormAlternateFocusControl
        End Get
        Set(ByVal Value As Control)
            m_CallingFormAlternateFocusControl = Value
        End Set
    End Property

    Public ReadOnly Property IsSelected() As Boolean
        Get
            Return m_Selected
        End Get
    End Property

    Public ReadOnly Property SelectedResult() As String
        Get
            Return m_SelectedResult
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shows the form without waiting, with an empty list, for an item to be scanned.
    ''' </summary>
    Public Sub ShowForm()
        ' The instance is reused, so the result and the focus handshake are cleared. A caller that
        ' set the flag or the alternate control last time must set them again.
        m_Selected = False
        m_SelectedResult = ""
        m_CallingFormFocusControlHandled = False
        m_CallingFormAlternateFocusControl = Nothing
        lvwList.Items.Clear()
        ' The columns are rebuilt on each call because BinType may change between calls. There are
        ' three: row number, bin number and location.
        With lvwList.Columns
            .Clear()
            .Add(LV_GridColumnHeader("#", -1, ""))
            If m_BinType = BinTypeEnum.PALLET Then
                .Add(LV_GridColumnHeader("Pallet No", -1, ""))
            Else
                .Add(LV_GridColumnHeader("Carton No", -1, ""))
            End If
            .Add(LV_GridColumnHeader("Location", -1, ""))
        End With
        If m_BinType = BinTypeEnum.PALLET Then
            Me.Text = "Pallets by Item"
        Else
            Me.Text = "Cartons by Item"
        End If
        ' Select stays disabled until a row is selected, which re-enables it through
        ' SelectedIndexChanged.
        btnSelect.Enabled = False
        Me.BringToFront()
        Me.Show()
        SetFocusTextbox(txtItemNo, True)
    End Sub

#Region "Form Event Handlers"

    ''' <summary>
    ''' Cancelling the close keeps this instance alive for the next ShowForm, and the close is
    ''' handled as a cancel instead. Only while the application is exiting does the form really
    ''' close.
    ''' </summary>
    Private Sub frmSelectByItem_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Kept for reuse by the calling screen: a close is taken as a cancel.
        If Not g_ExitingApplication Then
            e.Cancel = True
            SelectCancel()
        End If
    End Sub

    ''' <summary>
    ''' Load runs once, on the first Show, because later returns only hide the form. Setup done here
    ''' is therefore not repeated by later ShowForm calls.
    ''' </summary>
    Private Sub frmSelectByItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtItemNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        ML_InitCaptions(Me)
    End Sub

#End Region

    ''' <summary>
    ''' Lists the client's pallets (or cartons) holding the item in the user's warehouse, with
    ''' their locations.
    ''' </summary>
    Private Sub GetList()
        ' The reader starts as Nothing so the close step below can tell whether ExecuteReader ever
        ' returned one.
        Dim cmd As New SqlClient.SqlCommand
        Dim rdr As SqlClient.SqlDataReader = Nothing
        ' Defaults to pallet_no, and CARTON mode swaps in carton_no. The column name is joined
        ' into the SQL text because a column cannot be a parameter, and only these two fixed names
        ' ever reach it.
        Dim BinColumn As String = "t.pallet_no"
        Dim Counter As Integer = 0

        ' The list is cleared and Select disabled before checking the input, so a rejected or
        ' empty search never leaves an earlier row selectable.
        lvwList.Items.Clear()
        btnSelect.Enabled = False
        ' An empty item number stops before any query. The compare is exact, so text made only of
        ' spaces is still searched.
        If txtItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified!", Me.Text)
            SetFocusTextbox(txtItemNo, False)
            Exit Sub
        End If

        If m_BinType = BinTypeEnum.CARTON Then BinColumn = "t.carton_no"
        ShowWaitCursor()
        ' In this method the command gets no connection other than through this call, so it must
        ' come before ExecuteReader.
        TestConnection(cmd)
        cmd.CommandType = CommandType.Text
        ' DISTINCT folds several stock rows of one bin into one row: two stock lines for pallet P1
        ' at A-01 give a single row "P1, A-01". Rows with zero quantity or a NULL or empty bin
        ' number are dropped. The result is sorted by location, then bin.
        cmd.CommandText = "SELECT DISTINCT " & BinColumn & " AS bin_no, p.location FROM stock t JOIN pallet p ON p.pallet_no = t.pallet_no" & _
            " WHERE t.client = @client AND t.item_no = @item_no AND p.warehouse = @warehouse AND t.qty > 0 AND coalesce(" & BinColumn & ", '') <> ''" & _
            " ORDER BY p.location, bin_no"
        cmd.Parameters.Add(New SqlClient.SqlParameter("@client", m_Client))
        cmd.Parameters.Add(New SqlClient.SqlParameter("@item_no", txtItemNo.Text))
        cmd.Parameters.Add(New SqlClient.SqlParameter("@warehouse", g_UserProfile.Warehouse))
        Try
            rdr = cmd.ExecuteReader()
            ' Counter numbers the rows from 1 in read order. Because of the ORDER BY, that is
            ' location order.
            While rdr.Read()
                Counter = Counter + 1
                lvwList.Items.Add(New ListViewItem(New String() {CStr(Counter), rdr("bin_no").ToString, rdr("location").ToString}))
            End While
        Catch sqlEx As SqlClient.SqlException
            Sound_Error()
            ErrorMsgBox(ExceptionMessage("SQL Exception", sqlEx, cmd), Me.Text)
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox(ExceptionMessage("Visual Basic error", ex, cmd), Me.Text)
        End Try
        ' The reader is closed on every path, and a SQL error raised while closing is ignored.
        Try
            If rdr IsNot Nothing Then rdr.Close()
        Catch sqlEx As SqlClient.SqlException
        End Try
        HideWaitCursor()

        ' A failed query also leaves zero rows, so the error message is followed by the no-stock
        ' message and the focus returns to the item box.
        If lvwList.Items.Count = 0 Then
            Sound_Attention()
            ErrorMsgBox("No stock of item " & txtItemNo.Text & " found.", Me.Text)
            SetFocusTextbox(txtItemNo, False)
        Else
            ' Selecting the first row fires SelectedIndexChanged, which enables Select, so
            ' pressing Enter on the list picks that row at once.
            lvwList.Items(0).Selected = True
            lvwList.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Without a selected row nothing happens and the form stays open.
    ''' </summary>
    Private Sub SelectItem()
        If lvwList.SelectedIndices.Count = 0 Then
            Exit Sub
        End If
        ' Column 1 is the bin number, so the row number and location are not returned.
        m_SelectedResult = lvwList.Items(lvwList.SelectedIndices(0)).SubItems(1).Text
        m_Selected = True
        ReturnToCallingForm()
    End Sub

    Private Sub SelectCancel()
        m_Selected = False
        ReturnToCallingForm()
    End Sub

    ''' <summary>
    ''' Select, cancel and close all leave through here. The form is hidden rather than closed, so
    ''' the instance and its settings stay for reuse.
    ''' </summary>
    Private Sub ReturnToCallingForm()
        Me.Hide()
        If m_CallingForm IsNot Nothing Then
            ' The calling screen's Activated reads the result.
            m_CallingForm.Activate()
        End If
        ' This check comes after Activate, so it reads the flag as left by the caller's Activated
        ' handler. When the flag is set, CallingFormFocusControl is skipped, and an alternate
        ' control of Nothing leaves the focus where the caller put it.
        If m_CallingFormFocusControlHandled Then
            If m_CallingFormAlternateFocusControl IsNot Nothing Then
                m_CallingFormAlternateFocusControl.Focus()
            End If
        ElseIf m_CallingFormFocusControl IsNot Nothing Then
            m_CallingFormFocusControl.Focus()
        End If
        ' Reset so the next return focuses CallingFormFocusControl unless the caller sets the flag
        ' again.
        m_CallingFormFocusControlHandled = False
    End Sub

#Region "Control Events"

    ''' <summary>
    ''' Enter in the item box runs ProcessText2 on the text first, then searches with the result.
    ''' </summary>
    Private Sub txtItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtItemNo)
            GetList()
        End If
    End Sub

    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        GetList()
    End Sub

    ''' <summary>
    ''' Keeps Select in step with the selection, including after the list is cleared.
    ''' </summary>
    Private Sub lvwList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwList.SelectedIndexChanged
        btnSelect.Enabled = (lvwList.SelectedIndices.Count > 0)
    End Sub

    ''' <summary>
    ''' Enter on the list selects the highlighted row, the same as btnSelect, MenuItem2 and PanelB.
    ''' </summary>
    Private Sub lvwList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwList.KeyUp
        If e.KeyCode = Keys.Enter Then
            SelectItem()
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        SelectItem()
    End Sub

    ''' <summary>
    ''' btnCancel, MenuItem1, PanelA and the close handler all end in SelectCancel.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        SelectCancel()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        SelectCancel()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        SelectItem()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        SelectCancel()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        SelectItem()
    End Sub

#End Region

End Class
