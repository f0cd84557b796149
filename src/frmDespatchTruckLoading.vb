Imports WMS_RF3_ControlLibrary

''' <summary>
''' Truck loading check: an open load summary (chosen from frmPopup.PopupOpenLoadSummary or typed)
''' shows its vehicle, driver and route and the despatch pallets planned on it
''' (clsLoadSummaryInfo.GetDespatchPalletList) with those already loaded ticked; each pallet scanned onto the truck is
''' marked loaded on the server (clsLoadSummaryInfo.LoadDespatchPallet), which sets the load LOADED once all are.
''' </summary>
Public Class frmDespatchTruckLoading

    ''' <summary>
    ''' Name of the button that opened a popup, read and cleared in Activated.
    ''' </summary>
    Private m_LastActiveControlName As String = ""
    ''' <summary>
    ''' Created with an empty number; GetLoadSummary sets LoadSummaryNo on it to read a real load,
    ''' and LoadPallet uses it for the server updates.
    ''' </summary>
    Private m_LoadSummaryInfo As New clsLoadSummaryInfo("")

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    Private Sub frmDespatchTruckLoading_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Only a return from the load summary popup is acted on.
        If m_LastActiveControlName = "btnLoadSummaryNo" Then
            m_LastActiveControlName = ""
            If g_frmPopup.IsSelected Then
                ' A pick equal to the number already typed is not read again, so the rows and
                ' ticks on screen stay as they are.
                If g_frmPopup.SelectedResult <> txtLoadSummaryNo.Text Then
                    txtLoadSummaryNo.Text = g_frmPopup.SelectedResult
                    GetLoadSummary()
                End If
            End If
            ' Set whether or not anything was picked in the popup.
            g_FocusControl = txtPalletNo
        End If
        ' Cleared on every activation so a stale name cannot trigger popup handling later.
        m_LastActiveControlName = ""
    End Sub

    Private Sub frmDespatchTruckLoading_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmDespatchTruckLoading_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub frmDespatchTruckLoading_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtLoadSummaryNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        With lvwPallets.Columns
            .Clear()
            .Add(LV_GridColumnHeader("#", -1, ""))
            .Add(LV_GridColumnHeader("Pallet No", -1, ""))
            .Add(LV_GridColumnHeader("Loaded", -1, ""))
        End With
        SetFocusTextbox(txtLoadSummaryNo, False)
        ML_InitCaptions(Me)
    End Sub

#End Region

    Private Sub GetLoadSummary()
        Dim PalletList As List(Of String)
        Dim i As Integer

        ' Old details and rows go first, so a failed lookup below leaves an empty screen.
        ClearLoadSummary()
        If txtLoadSummaryNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Load Summary No must be specified.", Me.Text)
            SetFocusTextbox(txtLoadSummaryNo, False)
            Exit Sub
        End If

        ShowWaitCursor()
        ' Setting the number reads the load summary.
        m_LoadSummaryInfo.LoadSummaryNo = txtLoadSummaryNo.Text
        HideWaitCursor()
        ' An empty status is taken to mean no load summary was found.
        If m_LoadSummaryInfo.Status = "" Then
            Sound_Error()
            ErrorMsgBox("No such Load Summary Reference No.", Me.Text)
            SetFocusTextbox(txtLoadSummaryNo, False)
            Exit Sub
        End If

        txtVehicleNo.Text = m_LoadSummaryInfo.VehicleNo
        txtStatus.Text = m_LoadSummaryInfo.Status
        txtDriver.Text = m_LoadSummaryInfo.Driver
        ' Route, carrier, trucker and trip type share one box, joined with single spaces.
        txtRoute.Text = m_LoadSummaryInfo.Route & " " & m_LoadSummaryInfo.Carrier & " " & m_LoadSummaryInfo.Trucker & " " & m_LoadSummaryInfo.TripType

        ShowWaitCursor()
        PalletList = m_LoadSummaryInfo.GetDespatchPalletList()
        HideWaitCursor()
        ' Rows are numbered from 1 and the Loaded column holds "Y" when the pallet is in
        ' LoadedPalletList, e.g. pallet P2 at index 1 shows "2", "P2", "Y" if already loaded.
        For i = 0 To PalletList.Count - 1
            lvwPallets.Items.Add(New ListViewItem(New String() {CStr(i + 1), PalletList(i), IIf(m_LoadSummaryInfo.LoadedPalletList.Contains(PalletList(i)), "Y", "")}))
        Next
        ShowCount()
        ' A loaded or closed load keeps its pallets on show, but none can be loaded.
        If m_LoadSummaryInfo.Status = "LOADED" Or m_LoadSummaryInfo.Status = "CLOSED" Then
            Sound_Error()
            ErrorMsgBox("Load Summary already " & m_LoadSummaryInfo.Status.ToLower & ". No pallets can be loaded onto it.", Me.Text)
            ' The pallet box is disabled here; a later load summary in another status enables it
            ' again below.
            EnableTextbox(txtPalletNo, False)
            Exit Sub
        End If
        EnableTextbox(txtPalletNo, True)
        SetFocusTextbox(txtPalletNo, False)
    End Sub

    Private Sub LoadPallet()
        Dim li As ListViewItem

        ' An empty pallet number is ignored without a sound or message.
        If txtPalletNo.Text = "" Then
            Exit Sub
        End If
        ' The list is the only source of valid pallets, so a pallet not in it never reaches the
        ' server.
        For Each li In lvwPallets.Items
            ' Matched on the exact text of the Pallet No column; the first match ends the search.
            If li.SubItems(1).Text = txtPalletNo.Text Then
                ' Any non-empty Loaded cell counts as loaded, so a rescan only warns and calls
                ' nothing on the server.
                If li.SubItems(2).Text <> "" Then
                    Sound_Attention()
                    ErrorMsgBox("Pallet " & txtPalletNo.Text & " is already loaded.", Me.Text)
                ElseIf m_LoadSummaryInfo.LoadDespatchPallet(txtPalletNo.Text) <> 0 Then
                    Sound_Error()
                    ErrorMsgBox(m_LoadSummaryInfo.SQLMsg, Me.Text)
                Else
                    ' The row is ticked locally rather than re-reading the whole pallet list.
                    li.SubItems(2).Text = "Y"
                    li.EnsureVisible()
                    Sound_Beep()
                    ShowCount()
                    ' The last pallet loaded makes the load LOADED on the server.
                    m_LoadSummaryInfo.GetLoadSummary()
                    txtStatus.Text = m_LoadSummaryInfo.Status
                End If
                ' All three outcomes clear the box and return to it for the next scan.
                txtPalletNo.Text = ""
                SetFocusTextbox(txtPalletNo, False)
                Exit Sub
            End If
        Next
        ' Reached only when no row matched the scanned pallet.
        Sound_Error()
        ErrorMsgBox("Pallet " & txtPalletNo.Text & " is not on load " & txtLoadSummaryNo.Text & "!", Me.Text)
        txtPalletNo.Text = ""
        SetFocusTextbox(txtPalletNo, False)
    End Sub

    Private Sub ShowCount()
        Dim li As ListViewItem
        Dim Loaded As Integer = 0

        For Each li In lvwPallets.Items
            ' Counts non-empty Loaded cells: with 5 rows and 3 ticked the label reads "3 of 5
            ' pallets loaded".
            If li.SubItems(2).Text <> "" Then Loaded = Loaded + 1
        Next
        lblCount.Text = Loaded.ToString & " of " & lvwPallets.Items.Count.ToString & " pallets loaded"
        ' The attention sound marks a fully loaded list, while an empty list (0 of 0) stays
        ' silent; GetLoadSummary calls this too, so opening a load whose pallets are all loaded
        ' also sounds it.
        If lvwPallets.Items.Count > 0 And Loaded = lvwPallets.Items.Count Then
            Sound_Attention()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the load summary number so the same number can be read again.
    ''' </summary>
    Private Sub ClearLoadSummary()
        txtVehicleNo.Text = ""
        txtStatus.Text = ""
        txtDriver.Text = ""
        txtRoute.Text = ""
        txtPalletNo.Text = ""
        lblCount.Text = ""
        lvwPallets.Items.Clear()
    End Sub

    ''' <summary>
    ''' Unlike ClearLoadSummary, also empties the number and returns focus to it.
    ''' </summary>
    Private Sub ClearAll()
        txtLoadSummaryNo.Text = ""
        ClearLoadSummary()
        SetFocusTextbox(txtLoadSummaryNo, False)
    End Sub

#Region "Control Events"

    Private Sub btnLoadSummaryNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadSummaryNo.Click
        ' Remembered so Activated handles the popup's result when the form comes back.
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupOpenLoadSummary(Me, txtLoadSummaryNo, g_UserProfile.Warehouse)
    End Sub

    Private Sub txtLoadSummaryNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLoadSummaryNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' ProcessText2 runs on the typed number before it is looked up.
            ProcessText2(txtLoadSummaryNo)
            GetLoadSummary()
        End If
    End Sub

    Private Sub txtPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtPalletNo)
            LoadPallet()
        End If
    End Sub

    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        ' Get, menu item 2 and panel B all re-read the load summary in the box, refreshing its
        ' ticks and status.
        GetLoadSummary()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ClearAll()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        GetLoadSummary()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        GetLoadSummary()
    End Sub

#End Region

End Class
