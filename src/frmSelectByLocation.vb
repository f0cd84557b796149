Imports WMS_RF3_ControlLibrary

''' <summary>
''' Lists the pallets (or cartons) stored in a location of the user's warehouse and hands the one
''' chosen back to the calling screen, as the pick lists of frmPopup do: the caller sets BinType,
''' Client, CartonMethod, CallingForm and CallingFormFocusControl, calls ShowForm, and on its
''' Activated reads IsSelected and SelectedResult (clsLocationStockInfo, rf3_query_location).
''' </summary>
Public Class frmSelectByLocation

    ''' <summary>
    ''' PALLET fills the list from the lookup's PalletList, and CARTON from its CartonList, which is
    ''' fetched with CartonMethod.
    ''' </summary>
    Public Enum BinTypeEnum
        PALLET = 0
        CARTON = 1
    End Enum

    ''' <summary>
    ''' Set this before ShowForm. ShowForm uses it for the captions and GetList uses it to pick the
    ''' list source.
    ''' </summary>
    Private m_BinType As BinTypeEnum = BinTypeEnum.PALLET
    ''' <summary>
    ''' Copied into the lookup object on each search.
    ''' </summary>
    Private m_Client As String = ""
    ''' <summary>
    ''' Passed to GetLocationCartonInfo only in CARTON mode. Pallet searches do not use it.
    ''' </summary>
    Private m_CartonMethod As String = ""
    Private m_CallingForm As Form = Nothing
    ''' <summary>
    ''' Focused on every return, whether something was selected or cancelled, unless it is Nothing.
    ''' </summary>
    Private m_CallingFormFocusControl As Control = Nothing
    ''' <summary>
    ''' True only after SelectItem. ShowForm and SelectCancel set it back to False.
    ''' </summary>
    Private m_Selected As Boolean = False
    Private m_SelectedResult As String = ""
    ''' <summary>
    ''' One lookup object serves the whole life of the form. Each search refills it through
    ''' Warehouse, Client and Location.
    ''' </summary>
    Private m_LocationStockInfo As New clsLocationStockInfo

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
    ''' Shows the form without waiting, with an empty list, for a location to be scanned.
    ''' </summary>
    Public Sub ShowForm()
        ' The instance is reused, so the last result is cleared. A caller that reads IsSelected
        ' after a cancel sees False.
        m_Selected = False
        m_SelectedResult = ""
        lvwList.Items.Clear()
        ' Only two columns are built, the row number and the bin number, and SelectItem reads
        ' index 1.
        With lvwList.Columns
            .Clear()
            .Add(LV_GridColumnHeader("#", -1, ""))
            If m_BinType = BinTypeEnum.PALLET Then
                .Add(LV_GridColumnHeader("Pallet No", -1, ""))
            Else
                .Add(LV_GridColumnHeader("Carton No", -1, ""))
            End If
        End With
        If m_BinType = BinTypeEnum.PALLET Then
            Me.Text = "Pallets by Location"
        Else
            Me.Text = "Cartons by Location"
        End If
        ' Select stays disabled until a row is selected.
        btnSelect.Enabled = False
        Me.BringToFront()
        Me.Show()
        SetFocusTextbox(txtLocation, True)
    End Sub

#Region "Form Event Handlers"

    ''' <summary>
    ''' Any close other than application exit is cancelled and turned into a cancel and hide, so the
    ''' form survives for reuse.
    ''' </summary>
    Private Sub frmSelectByLocation_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Kept for reuse by the calling screen: a close is taken as a cancel.
        If Not g_ExitingApplication Then
            e.Cancel = True
            SelectCancel()
        End If
    End Sub

    ''' <summary>
    ''' Load runs only on the first Show. Later ShowForm calls reuse this setup.
    ''' </summary>
    Private Sub frmSelectByLocation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        ML_InitCaptions(Me)
    End Sub

#End Region

    Private Sub GetList()
        Dim i As Integer

        ' The list is cleared first, so a blank or empty search never leaves an earlier list
        ' selectable.
        lvwList.Items.Clear()
        btnSelect.Enabled = False
        ' An empty location stops before the lookup object is touched.
        If txtLocation.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location must be specified!", Me.Text)
            SetFocusTextbox(txtLocation, False)
            Exit Sub
        End If

        ShowWaitCursor()
        ' All three inputs are set before any list is read, and the warehouse is taken from the
        ' user profile on each search.
        m_LocationStockInfo.Warehouse = g_UserProfile.Warehouse
        m_LocationStockInfo.Client = m_Client
        m_LocationStockInfo.Location = txtLocation.Text
        ' The pallet branch reads PalletList right after the inputs are set. The carton branch
        ' first calls GetLocationCartonInfo with the carton method and only then reads CartonList.
        If m_BinType = BinTypeEnum.PALLET Then
            For i = 0 To m_LocationStockInfo.PalletListCount - 1
                ' The row number is i + 1, so a count of 3 gives rows numbered 1, 2 and 3 in list
                ' order.
                lvwList.Items.Add(New ListViewItem(New String() {CStr(i + 1), m_LocationStockInfo.PalletList(i)}))
            Next
        Else
            m_LocationStockInfo.GetLocationCartonInfo(m_CartonMethod)
            For i = 0 To m_LocationStockInfo.CartonListCount - 1
                lvwList.Items.Add(New ListViewItem(New String() {CStr(i + 1), m_LocationStockInfo.CartonList(i)}))
            Next
        End If
        HideWaitCursor()

        ' An empty result sounds an attention tone, names the location and returns the focus to
        ' the location box for another scan.
        If lvwList.Items.Count = 0 Then
            Sound_Attention()
            ErrorMsgBox("Nothing found in location " & txtLocation.Text & ".", Me.Text)
            SetFocusTextbox(txtLocation, False)
        Else
            ' Selecting the first row enables Select, so pressing Enter on the list picks it
            ' straight away.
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
        ' Returns the bin number column, not the row number.
        m_SelectedResult = lvwList.Items(lvwList.SelectedIndices(0)).SubItems(1).Text
        m_Selected = True
        ReturnToCallingForm()
    End Sub

    ''' <summary>
    ''' SelectedResult is not touched here, so IsSelected is what marks a cancel.
    ''' </summary>
    Private Sub SelectCancel()
        m_Selected = False
        ReturnToCallingForm()
    End Sub

    ''' <summary>
    ''' Hides, activates the caller and then focuses CallingFormFocusControl. This form has no flag
    ''' that lets the caller keep its own focus.
    ''' </summary>
    Private Sub ReturnToCallingForm()
        Me.Hide()
        If m_CallingForm IsNot Nothing Then
            ' The calling screen's Activated reads the result.
            m_CallingForm.Activate()
        End If
        If m_CallingFormFocusControl IsNot Nothing Then
            m_CallingFormFocusControl.Focus()
        End If
    End Sub

#Region "Control Events"

    ''' <summary>
    ''' Enter in the location box runs ProcessText2 on the text first, then searches.
    ''' </summary>
    Private Sub txtLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLocation.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtLocation)
            GetList()
        End If
    End Sub

    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        GetList()
    End Sub

    ''' <summary>
    ''' Select is enabled only while a row is selected, including after the list is cleared.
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
