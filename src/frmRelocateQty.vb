''' <summary>
''' Runs a handheld relocation screen that moves a quantity of one item line from a source pallet or
''' carton into a destination pallet or carton, calling SP_RF3_RELOCATE_RELOCATE_ITEM2 for the move.
''' The main tab collects the client and the source and destination numbers, which are typed or
''' scanned, picked from popups, or newly generated. Each side keeps a cached pallet and carton info
''' object; validation compares these against the textboxes and looks the bin up again when they
''' differ. The dirty flags decide when the source and destination tabs rebuild their lists. A popup
''' button stores its own name in m_LastActiveControlName, and the Activated handler later reads the
''' choice back from that popup.
''' </summary>
Public Class frmRelocateQty

#Region "Class Data"
    ''' <summary>
    ''' Tab page indices. TAB_LAST is the highest real page, and SwitchTabPage sends any index above
    ''' it back to the previously visited page.
    ''' </summary>
    Private Const TAB_MAIN As Integer = 0
    Private Const TAB_SOURCE As Integer = 1
    Private Const TAB_DEST As Integer = 2
    Private Const TAB_LAST As Integer = 2

    ''' <summary>
    ''' Page that SwitchTabPage last set up. While it equals TAB_MAIN, leaving the page first runs
    ''' the same-source-and-destination check.
    ''' </summary>
    Private m_CurrentTabControlPage As Integer
    ''' <summary>
    ''' Page to return to when a tab index above TAB_LAST is selected. It is set in the
    ''' SelectedIndexChanged handler and in SwitchTabPage when that method moves the tab itself.
    ''' </summary>
    Private m_PreviousTabControlPage As Integer

    ''' <summary>
    ''' Name of the button that last opened a popup. The Activated handler chooses its branch by
    ''' this name and clears it, so each popup result is read only once.
    ''' </summary>
    Private m_LastActiveControlName As String

    Private m_CartonLabelMode As String
    Private m_CartonLabelName As String
    Private m_PalletLabelMode As String
    Private m_PalletLabelName As String
    Private m_PrintMode As String

    Private m_Warehouse As String = g_WarehouseInfo.Warehouse
    Private m_Location As String = ""
    ''' <summary>
    ''' Warehouse and location passed to the move call as the destination. It is filled from the
    ''' destination bin after a lookup, or from the source bin when a new destination bin was
    ''' generated.
    ''' </summary>
    Private m_DestinationLocation As New clsLocation

    Private m_ClientInfo As New clsClientInfo

    Private m_ProductInfo As New clsProductInfo("", "", 15)

    ''' <summary>
    ''' Cached pallet lookups for each side. Their Client and PalletNo are compared with the
    ''' textboxes to decide whether another lookup is needed.
    ''' </summary>
    Private m_SourcePalletInfo As New clsPalletInfo("")
    Private m_DestPalletInfo As New clsPalletInfo("")

    Private m_SourceCartonInfo As New clsCartonInfo("", "", "")
    Private m_DestCartonInfo As New clsCartonInfo("", "", "")

    ''' <summary>
    ''' Selection popups created on first use and then reused for both the source and the
    ''' destination side. m_LastActiveControlName tells which side a returned result belongs to.
    ''' </summary>
    Private m_frmSelectByLocation As frmSelectByLocation = Nothing
    Private m_frmSelectByItem As frmSelectByItem = Nothing

    ''' <summary>
    ''' When True, the matching tab rebuilds its list on the next refresh. RefreshSourcePage and
    ''' RefreshDestPage exit at once while their flag is False and reset it after they draw.
    ''' </summary>
    Private m_SourceDirty As Boolean = False
    Private m_DestDirty As Boolean = False

    ''' <summary>
    ''' Set when btnM_DestNew generates a destination number. While it is True, the destination
    ''' existence check is skipped and the move takes its location from the source bin. Picking or
    ''' looking up an existing destination clears it.
    ''' </summary>
    Private m_CreateNewDestBin As Boolean = False

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Runs when focus returns from a popup. The handler only acts if a popup button recorded its
    ''' name. It clears that name first, copies a changed selection into the source or destination
    ''' textbox, primes the matching info object, and sets g_FocusControl to the field that should
    ''' take focus next.
    ''' </summary>
    Private Sub frmRelocatePallet_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim AllowClearFormFlag As Boolean

        If m_LastActiveControlName = "" Then Exit Sub

        Select Case m_LastActiveControlName
            Case "btnM_Client"
                m_LastActiveControlName = ""
                ' The helper returns whether the client change calls for a reset. If it does, both
                ' bin numbers are cleared so that numbers from the previous client do not stay on
                ' the screen.
                AllowClearFormFlag = Process_frm_Activated_btnClient(txtM_Client, txtM_SourceNo, m_ClientInfo, Me)
                If AllowClearFormFlag Then
                    ClearTextboxes()
                End If
            Case "btnM_Source"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    ' Only a result that differs from the current text marks the side dirty and
                    ' reloads the info object. Choosing the same number again keeps the cached
                    ' lookup.
                    If g_frmPopup.SelectedResult <> txtM_SourceNo.Text Then
                        txtM_SourceNo.Text = g_frmPopup.SelectedResult
                        m_SourceDirty = True

                        If rbM_SourceFromPallet.Checked Then
                            m_SourcePalletInfo.ListProcessingMode() = 8
                            m_SourcePalletInfo.Client = txtM_Client.Text
                            m_SourcePalletInfo.PalletNo = txtM_SourceNo.Text
                        Else
                            m_SourceCartonInfo.CartonMethod = m_ClientInfo.CartonMethod
                            m_SourceCartonInfo.Client = txtM_Client.Text
                            m_SourceCartonInfo.CartonNo = txtM_SourceNo.Text
                        End If
                    End If
                    ' Focus stays on the source field while it is empty and otherwise moves on to
                    ' the destination field. A cancelled popup leaves focus on the source field.
                    If txtM_SourceNo.Text = "" Then
                        g_FocusControl = txtM_SourceNo
                    Else
                        g_FocusControl = txtM_DestNo
                    End If
                Else
                    g_FocusControl = txtM_SourceNo
                End If

            Case "btnM_SourceFindByLocation"
                m_LastActiveControlName = ""
                If m_frmSelectByLocation.IsSelected Then
                    If m_frmSelectByLocation.SelectedResult <> txtM_SourceNo.Text Then
                        txtM_SourceNo.Text = m_frmSelectByLocation.SelectedResult
                        m_SourceDirty = True

                        If rbM_SourceFromPallet.Checked Then
                            m_SourcePalletInfo.ListProcessingMode() = 8
                            m_SourcePalletInfo.Client = txtM_Client.Text
                            m_SourcePalletInfo.PalletNo = txtM_SourceNo.Text
                        Else
                            m_SourceCartonInfo.CartonMethod = m_ClientInfo.CartonMethod
                            m_SourceCartonInfo.Client = txtM_Client.Text
                            m_SourceCartonInfo.CartonNo = txtM_SourceNo.Text
                        End If
                    End If
                    If txtM_SourceNo.Text = "" Then
                        g_FocusControl = txtM_SourceNo
                    Else
                        g_FocusControl = txtM_DestNo
                    End If
                Else
                    g_FocusControl = txtM_SourceNo
                End If

            Case "btnM_SourceFindByItem"
                m_LastActiveControlName = ""
                If m_frmSelectByItem.IsSelected Then
                    If m_frmSelectByItem.SelectedResult <> txtM_SourceNo.Text Then
                        txtM_SourceNo.Text = m_frmSelectByItem.SelectedResult
                        m_SourceDirty = True

                        If rbM_SourceFromPallet.Checked Then
                            m_SourcePalletInfo.ListProcessingMode() = 8
                            m_SourcePalletInfo.Client = txtM_Client.Text
                            m_SourcePalletInfo.PalletNo = txtM_SourceNo.Text
                        Else
                            m_SourceCartonInfo.CartonMethod = m_ClientInfo.CartonMethod
                            m_SourceCartonInfo.Client = txtM_Client.Text
                            m_SourceCartonInfo.CartonNo = txtM_SourceNo.Text
                        End If
                    End If
                    If txtM_SourceNo.Text = "" Then
                        g_FocusControl = txtM_SourceNo
                    Else
                        g_FocusControl = txtM_DestNo
                    End If
                Else
                    g_FocusControl = txtM_SourceNo
                End If

            Case "btnM_Dest"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    If g_frmPopup.SelectedResult <> txtM_DestNo.Text Then
                        ' A number picked from the list is an existing bin, so any pending new-bin
                        ' state is dropped before the text changes.
                        m_CreateNewDestBin = False
                        txtM_DestNo.Text = g_frmPopup.SelectedResult
                        m_DestDirty = True

                        If rbM_DestToPallet.Checked Then
                            m_DestPalletInfo.ListProcessingMode() = 8
                            m_DestPalletInfo.Client = txtM_Client.Text
                            m_DestPalletInfo.PalletNo = txtM_DestNo.Text

                            ' The destination warehouse and location are read from the info object
                            ' right after its number is assigned, in the same way
                            ' ValidateDestNoTexbox does after its lookup.
                            m_DestinationLocation.Warehouse = m_DestPalletInfo.Warehouse
                            m_DestinationLocation.Location = m_DestPalletInfo.Location
                        Else
                            m_DestCartonInfo.CartonMethod = m_ClientInfo.CartonMethod
                            m_DestCartonInfo.Client = txtM_Client.Text
                            m_DestCartonInfo.CartonNo = txtM_DestNo.Text

                            m_DestinationLocation.Warehouse = m_DestCartonInfo.Warehouse
                            m_DestinationLocation.Location = m_DestCartonInfo.Location
                        End If
                    End If
                End If
                ' Focus returns to the destination field whether or not a bin was picked.
                g_FocusControl = txtM_DestNo

            Case "btnM_DestFindByLocation"
                m_LastActiveControlName = ""
                If m_frmSelectByLocation.IsSelected Then
                    If m_frmSelectByLocation.SelectedResult <> txtM_DestNo.Text Then
                        m_CreateNewDestBin = False
                        txtM_DestNo.Text = m_frmSelectByLocation.SelectedResult
                        m_DestDirty = True

                        If rbM_DestToPallet.Checked Then
                            m_DestPalletInfo.ListProcessingMode() = 8
                            m_DestPalletInfo.Client = txtM_Client.Text
                            m_DestPalletInfo.PalletNo = txtM_DestNo.Text

                            m_DestinationLocation.Warehouse = m_DestPalletInfo.Warehouse
                            m_DestinationLocation.Location = m_DestPalletInfo.Location
                        Else
                            m_DestCartonInfo.CartonMethod = m_ClientInfo.CartonMethod
                            m_DestCartonInfo.Client = txtM_Client.Text
                            m_DestCartonInfo.CartonNo = txtM_DestNo.Text

                            m_DestinationLocation.Warehouse = m_DestCartonInfo.Warehouse
                            m_DestinationLocation.Location = m_DestCartonInfo.Location
                        End If
                    End If
                End If
                g_FocusControl = txtM_DestNo

            Case "btnM_DestFindByItem"
                m_LastActiveControlName = ""
                If m_frmSelectByItem.IsSelected Then
                    If m_frmSelectByItem.SelectedResult <> txtM_DestNo.Text Then
                        m_CreateNewDestBin = False
                        txtM_DestNo.Text = m_frmSelectByItem.SelectedResult
                        m_DestDirty = True

                        If rbM_DestToPallet.Checked Then
                            m_DestPalletInfo.ListProcessingMode() = 8
                            m_DestPalletInfo.Client = txtM_Client.Text
                            m_DestPalletInfo.PalletNo = txtM_DestNo.Text

                            m_DestinationLocation.Warehouse = m_DestPalletInfo.Warehouse
                            m_DestinationLocation.Location = m_DestPalletInfo.Location
                        Else
                            m_DestCartonInfo.CartonMethod = m_ClientInfo.CartonMethod
                            m_DestCartonInfo.Client = txtM_Client.Text
                            m_DestCartonInfo.CartonNo = txtM_DestNo.Text

                            m_DestinationLocation.Warehouse = m_DestCartonInfo.Warehouse
                            m_DestinationLocation.Location = m_DestCartonInfo.Location
                        End If
                    End If
                End If
                g_FocusControl = txtM_DestNo
        End Select
    End Sub

    Private Sub frmRelocateCarton_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' CloseForm is called only when the form has no minimize box.
        If Not Me.MinimizeBox Then CloseForm(Me)
    End Sub
    Private Sub frmRelocatePallet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub
    Private Sub frmRelocateQty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Sets up the form size and menu, copies the device's EscCodeEnabled setting to the three
        ' scan fields, and validates the preset client. It then starts both sides as pallets with
        ' empty numbers.
        InitFormSize(Me)

        InitMainMenu1(mainMenu1, PanelA, PanelB)

        txtM_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtM_SourceNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtM_DestNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        Process_frm_Load_ClientValidation(txtM_Client, m_ClientInfo)

        txtM_Warehouse.Text = g_UserProfile.Warehouse

        rbM_SourceFromPallet.Checked = True
        txtM_SourceNo.Text = ""

        rbM_DestToPallet.Checked = True
        txtM_DestNo.Text = ""

        txtS_QtyToMove.Text = ""

        InitListView()

        ' Both sides start dirty, so the first visit to each tab builds its list.
        m_SourceDirty = True
        m_DestDirty = True

        If clsDebugInfo.DebugEnabled Then
            txtM_SourceNo.Text = ""
            txtM_DestNo.Text = ""
        End If

        ' Focus starts on the client field when no client is set, and otherwise on the source
        ' number.
        If txtM_Client.Text = "" Then
            SetFocusTextbox(txtM_Client, False)
        Else
            SetFocusTextbox(txtM_SourceNo, False)
        End If

        ML_InitCaptions(Me)

    End Sub

    ''' <summary>
    ''' Menu panel A clears the bin numbers, and panel B revalidates both numbers and redraws both
    ''' lists.
    ''' </summary>
    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearTextboxes()
    End Sub
    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        RefreshMainPage()
    End Sub

    Private Sub MenuItem1_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Only the main tab acts on this item. SwitchTabPage blanks and disables it on the other
        ' tabs.
        Select Case TabControl1.SelectedIndex
            Case TAB_MAIN : ClearTextboxes()
        End Select
    End Sub
    ''' <summary>
    ''' Returns False and shows an error when the source number does not resolve to an existing bin
    ''' of the selected type. It returns True without any lookup when the cached object already
    ''' matches the client and number.
    ''' </summary>
    Private Function ValidateSourceNoTextbox() As Boolean
        If rbM_SourceFromPallet.Checked Then
            ' The bin is looked up again when the client or number differs from the cached one, or
            ' the cached bin does not exist.
            If (Not (m_SourcePalletInfo.Client = txtM_Client.Text)) Or _
               (Not (m_SourcePalletInfo.PalletNo = txtM_SourceNo.Text)) Or _
               (Not m_SourcePalletInfo.PalletExists) Then
                ' ListProcessingMode, Client and number are assigned in that order under the wait
                ' cursor, and the Exists property is read only after all three are set.
                ShowWaitCursor()
                m_SourcePalletInfo.ListProcessingMode() = 8
                m_SourcePalletInfo.Client = txtM_Client.Text
                m_SourcePalletInfo.PalletNo = txtM_SourceNo.Text
                HideWaitCursor()
                If Not (m_SourcePalletInfo.PalletExists) Then
                    Sound_Error()
                    ErrorMsgBox("Pallet " & txtM_SourceNo.Text & " does not exist!", Me.Text)
                    Return False
                End If
            End If
        Else
            If (Not (m_SourceCartonInfo.Client = txtM_Client.Text)) Or _
               (Not (m_SourceCartonInfo.PalletNo = txtM_SourceNo.Text)) Then
                ShowWaitCursor()
                ' CartonMethod is taken from the client record each time, before the client and
                ' carton number are assigned.
                m_SourceCartonInfo.CartonMethod = m_ClientInfo.CartonMethod
                m_SourceCartonInfo.Client = txtM_Client.Text
                m_SourceCartonInfo.CartonNo = txtM_SourceNo.Text
                HideWaitCursor()
                If Not (m_SourceCartonInfo.CartonExists) Then
                    Sound_Error()
                    ErrorMsgBox("Carton " & txtM_SourceNo.Text & " does not exist!", Me.Text)
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The Refresh item reloads from the database on the source and destination tabs by forcing the
    ''' dirty flag. On the main tab it revalidates both numbers and redraws from the cached objects.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        Select Case TabControl1.SelectedIndex
            Case TAB_MAIN
                RefreshMainPage()

            Case TAB_SOURCE
                m_SourceDirty = True
                RefreshSourcePage(True)

            Case TAB_DEST
                m_DestDirty = True
                RefreshDestPage(True)

        End Select
    End Sub

    ''' <summary>
    ''' Validates the source and then the destination, and stops at the first failure so that no
    ''' list is redrawn from a bad number. The lists are drawn without reloading from the database.
    ''' </summary>
    Private Sub RefreshMainPage()
        If Not ValidateSourceNoTextbox() Then
            Exit Sub
        End If
        If Not ValidateDestNoTexbox() Then
            Exit Sub
        End If
        m_SourceDirty = True
        m_DestDirty = True
        RefreshSourcePage()
        RefreshDestPage()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_Clear.Click
        ClearTextboxes()
    End Sub
    Private Sub btnDetails_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_Refresh.Click
        RefreshMainPage()
    End Sub
    ''' <summary>
    ''' Only the texts and dirty flags are reset. The cached info objects keep their old numbers,
    ''' and the next validation looks the bins up again because the texts no longer match.
    ''' </summary>
    Private Sub ClearTextboxes()
        txtM_SourceNo.Text = ""
        txtM_DestNo.Text = ""
        m_SourceDirty = True
        m_DestDirty = True
    End Sub

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_Client.Click
        ' Records the button so the Activated handler knows to read the client popup's result.
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtM_Client, txtM_SourceNo, g_UserProfile.UserID, "")
    End Sub
    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtM_Client.KeyUp
        BoldOff(txtM_Client)
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtM_Client)
            ' Client processing runs only on Enter. BoldOff runs on every key release in the
            ' field.
            Process_txtClient_KeyUp_Event(txtM_Client, txtM_SourceNo, m_ClientInfo, Me)
        End If
    End Sub
    Private Sub btnM_Source_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_Source.Click
        ' The client must pass validation before source numbers can be listed, because the popup
        ' is filtered by the client and its carton method.
        If Not Process_btn_Click_ClientInfoValidation(txtM_Client, m_ClientInfo, Me) Then Exit Sub

        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        If rbM_SourceFromPallet.Checked Then
            g_frmPopup.PopupPalletNos(Me, txtM_SourceNo, txtM_Client.Text, g_UserProfile.UserID)
        Else
            g_frmPopup.PopupCartonNos(Me, txtM_SourceNo, txtM_Client.Text, g_UserProfile.UserID, m_ClientInfo.CartonMethod)
        End If
    End Sub
    ''' <summary>
    ''' Opens the location-based picker for the source side, set to pallets or cartons to match the
    ''' radio choice. The result is read in the Activated handler under this button's name.
    ''' </summary>
    Private Sub btnM_SourceFindByLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_SourceFindByLocation.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        m_SourceDirty = True
        If m_frmSelectByLocation Is Nothing Then
            m_frmSelectByLocation = New frmSelectByLocation
        End If
        With m_frmSelectByLocation
            If rbM_SourceFromPallet.Checked Then
                .BinType = frmSelectByLocation.BinTypeEnum.PALLET
            Else
                .BinType = frmSelectByLocation.BinTypeEnum.CARTON
            End If
            .Client = txtM_Client.Text
            .CartonMethod = m_ClientInfo.CartonMethod
            .CallingForm = Me
            .CallingFormFocusControl = txtM_SourceNo
            .ShowForm()
        End With
    End Sub
    Private Sub btnM_DestFindByLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_DestFindByLocation.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        m_DestDirty = True
        If m_frmSelectByLocation Is Nothing Then
            m_frmSelectByLocation = New frmSelectByLocation
        End If
        With m_frmSelectByLocation
            If rbM_DestToPallet.Checked Then
                .BinType = frmSelectByLocation.BinTypeEnum.PALLET
            Else
                .BinType = frmSelectByLocation.BinTypeEnum.CARTON
            End If
            .Client = txtM_Client.Text
            .CartonMethod = m_ClientInfo.CartonMethod
            .CallingForm = Me
            .CallingFormFocusControl = txtM_DestNo
            .ShowForm()
        End With
    End Sub
    ''' <summary>
    ''' Redraws the source list from the cached pallet or carton object, reloading that object first
    ''' only when InRefreshFromDatabase is True. It does nothing while m_SourceDirty is False.
    ''' </summary>
    Private Sub RefreshSourcePage(Optional ByVal InRefreshFromDatabase As Boolean = False)
        If Not m_SourceDirty Then Exit Sub

        If rbM_SourceFromPallet.Checked Then
            lblS_Title.Text = "Source Pallet " & txtM_SourceNo.Text
            If InRefreshFromDatabase Then
                m_SourcePalletInfo.Refresh()
            End If
            InitPalletItemListView(lvwI_Source)
            UpdatePalletItemListView(m_SourcePalletInfo, lvwI_Source)

            Dim oneItem As ListViewItem
            For Each oneItem In lvwI_Source.Items
                ' InStr returns 0 when the tracking text is not found in "ITM|SRR". Rows tracked
                ' as SER or CTN are therefore painted red as not movable here, while ITM, SRR and
                ' empty text are not painted.
                If InStr("ITM|SRR", oneItem.SubItems(28).Text) = 0 Then
                    oneItem.BackColor = WMS_Red
                End If
            Next
        Else
            lblS_Title.Text = "Source Carton " & txtM_SourceNo.Text
            If InRefreshFromDatabase Then
                m_SourceCartonInfo.Refresh()
            End If
            InitCartonItemListView(lvwI_Source)
            UpdateCartonItemListView(m_SourceCartonInfo, lvwI_Source)
        End If

        ' The move button caption follows the destination type, even though the button sits on the
        ' source tab.
        If rbM_DestToPallet.Checked Then
            btnS_MoveToDest.Text = "Move to Dest Pallet"
        Else
            btnS_MoveToDest.Text = "Move to Dest Carton"
        End If

        m_SourceDirty = False

    End Sub
    ''' <summary>
    ''' Destination counterpart of RefreshSourcePage. It is skipped while m_DestDirty is False and
    ''' has no row colouring.
    ''' </summary>
    Private Sub RefreshDestPage(Optional ByVal InRefreshFromDatabase As Boolean = False)
        If Not m_DestDirty Then Exit Sub

        If rbM_DestToPallet.Checked Then
            lblD_Title.Text = "Dest Pallet " & txtM_DestNo.Text
            If InRefreshFromDatabase Then
                m_DestPalletInfo.Refresh()
            End If
            InitPalletItemListView(lvwI_Destination)
            UpdatePalletItemListView(m_DestPalletInfo, lvwI_Destination)
        Else
            lblD_Title.Text = "Dest Carton " & txtM_DestNo.Text
            If InRefreshFromDatabase Then
                m_DestCartonInfo.Refresh()
            End If
            InitCartonItemListView(lvwI_Destination)
            UpdateCartonItemListView(m_DestCartonInfo, lvwI_Destination)
        End If

        m_DestDirty = False

    End Sub

    ''' <summary>
    ''' Prefills the quantity with the whole quantity of the selected row, taken from column 3.
    ''' Pallet rows whose tracking column is not ITM or SRR get an empty quantity, and the move
    ''' button is not highlighted.
    ''' </summary>
    Private Sub lvwI_Source_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwI_Source.SelectedIndexChanged
        Dim lIdx As Integer

        If lvwI_Source.SelectedIndices.Count > 0 Then
            lIdx = lvwI_Source.SelectedIndices(0)
            If rbM_SourceFromPallet.Checked Then
                If InStr("ITM|SRR", lvwI_Source.Items(lIdx).SubItems(28).Text) = 0 Then
                    txtS_QtyToMove.Text = ""
                    BoldOff(btnS_MoveToDest)
                Else
                    txtS_QtyToMove.Text = lvwI_Source.Items(lIdx).SubItems(3).Text.ToString
                    BoldOn(btnS_MoveToDest)
                End If
            Else
                txtS_QtyToMove.Text = lvwI_Source.Items(lIdx).SubItems(3).Text.ToString
                BoldOn(btnS_MoveToDest)
            End If
        End If
    End Sub

    '
    ' Title: Code to call stored procedure to move qty from source to dest
    '
    Private Sub btnS_MoveToDest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_MoveToDest.Click
        ' Moves the selected quantity of the first selected source row. It checks the selection,
        ' destination, tracking method and quantity, calls the stored procedure with arguments
        ' shaped by the pallet or carton pairing, and then updates both lists in place on success.
        BoldOff(btnS_MoveToDest)
        Dim itm As ListViewItem
        If lvwI_Source.SelectedIndices.Count < 1 Then
            Sound_Error()
            ErrorMsgBox("Please select an item.", Me.Text)
            Exit Sub
        End If
        If txtM_DestNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please specify a destination on the Main tab.", Me.Text)
            Exit Sub
        End If
        ' A freshly generated destination bin skips validation; any other destination must resolve
        ' to an existing bin first.
        If Not m_CreateNewDestBin AndAlso Not ValidateDestNoTexbox() Then
            Exit Sub
        End If
        Dim sourceLocation As String = ""
        Dim AdditionalMsg As String = ""
        Dim ItemCode As String = ""
        Dim TrackingMethod As String = ""
        Dim CartonNo As String = ""
        Dim ItemID As Long
        Dim itemIdx As Integer
        Dim sourceQtyInBin As Double
        If rbM_SourceFromPallet.Checked Then
            ' Only the first selected index is used. itemIdx keeps that index after Exit For, and
            ' it is used later to clone and update the row. Pallet and carton lists use different
            ' column positions for the same fields.
            For Each itemIdx In lvwI_Source.SelectedIndices
                ItemID = DBLong(lvwI_Source.Items(itemIdx).SubItems(1).Text)
                sourceLocation = lvwI_Source.Items(itemIdx).SubItems(7).Text
                sourceQtyInBin = DBDouble(lvwI_Source.Items(itemIdx).SubItems(3).Text)
                ItemCode = lvwI_Source.Items(itemIdx).SubItems(2).Text
                TrackingMethod = lvwI_Source.Items(itemIdx).SubItems(28).Text
                CartonNo = lvwI_Source.Items(itemIdx).SubItems(27).Text
                Exit For
            Next
        Else
            For Each itemIdx In lvwI_Source.SelectedIndices
                ItemID = DBLong(lvwI_Source.Items(itemIdx).SubItems(13).Text)
                sourceLocation = lvwI_Source.Items(itemIdx).SubItems(5).Text
                sourceQtyInBin = DBDouble(lvwI_Source.Items(itemIdx).SubItems(3).Text)
                ItemCode = lvwI_Source.Items(itemIdx).SubItems(1).Text
                Exit For
            Next
        End If
        ' TrackingMethod is filled only for pallet rows, so both refusals apply only when the
        ' source is a pallet. A CTN line must be moved with the source set to the carton named in
        ' column 27.
        If TrackingMethod = "SER" Then
            Sound_Error()
            ErrorMsgBox("Item " & ItemCode & " has Serial Tracking enabled. Please relocate this with the Relocate Serial program.", Me.Text)
            Exit Sub
        ElseIf rbM_SourceFromPallet.Checked AndAlso TrackingMethod = "CTN" Then
            Sound_Error()
            ErrorMsgBox("The selected line of item " & ItemCode & " is inside carton " & CartonNo & ". Please relocate this line using the From Carton option.", Me.Text)
            Exit Sub
        End If
        Dim qtyToMove As Double = DBDouble(txtS_QtyToMove.Text)
        ' Quantities of zero or less, or above the bin quantity, are refused here. Any other value
        ' goes to the call as typed.
        If qtyToMove <= 0 Then
            Sound_Error()
            ErrorMsgBox("Qty to move must be greater than 0!", Me.Text)
            SetFocusTextbox(txtS_QtyToMove, False)
            Exit Sub
        End If
        If qtyToMove > sourceQtyInBin Then
            Sound_Error()
            ErrorMsgBox("Qty to move must be equal or less than " & CStr(sourceQtyInBin) & "!", Me.Text)
            SetFocusTextbox(txtS_QtyToMove, False)
            Exit Sub
        End If

        ' The source location text is sent as the move reference.
        Dim Reference As String = sourceLocation
        AdditionalMsg = ""

        Dim result As Integer

        ' A new destination bin has no stored location yet, so it is given the source bin's
        ' warehouse and location.
        If m_CreateNewDestBin Then
            If rbM_SourceFromPallet.Checked Then
                m_DestinationLocation.Warehouse = m_SourcePalletInfo.Warehouse
                m_DestinationLocation.Location = m_SourcePalletInfo.Location
            Else
                m_DestinationLocation.Warehouse = m_SourceCartonInfo.Warehouse
                m_DestinationLocation.Location = m_SourceCartonInfo.Location
            End If
        End If

        ' Arguments, by position: client, item, source pallet, destination warehouse and location,
        ' destination pallet, quantity, reference, the message slot read back afterwards, source
        ' carton, destination carton. Empty strings fill the carton slots where a side is a
        ' pallet.
        If rbM_SourceFromPallet.Checked And rbM_DestToPallet.Checked Then
            result = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtM_Client.Text, _
                                                   ItemID, _
                                                   txtM_SourceNo.Text, _
                                                   m_DestinationLocation.Warehouse, _
                                                   m_DestinationLocation.Location, _
                                                   txtM_DestNo.Text, _
                                                   qtyToMove, _
                                                   Reference, _
                                                   AdditionalMsg, _
                                                   "", _
                                                   "")
        ElseIf rbM_SourceFromPallet.Checked And rbM_DestToCarton.Checked Then
            ' Moving from pallet to carton
            If m_CreateNewDestBin Then
                ' A new carton is placed on the source pallet itself, because the source pallet
                ' number is passed as the destination pallet.
                result = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtM_Client.Text, _
                                                    ItemID, _
                                                    txtM_SourceNo.Text, _
                                                    m_DestinationLocation.Warehouse, _
                                                    m_DestinationLocation.Location, _
                                                    txtM_SourceNo.Text, _
                                                    qtyToMove, _
                                                    Reference, _
                                                    AdditionalMsg, _
                                                    "", _
                                                    txtM_DestNo.Text)
            Else
                ' An existing carton is addressed through the pallet its cached info reports it is
                ' on.
                result = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtM_Client.Text, _
                                                    ItemID, _
                                                    txtM_SourceNo.Text, _
                                                    m_DestinationLocation.Warehouse, _
                                                    m_DestinationLocation.Location, _
                                                    m_DestCartonInfo.PalletNo, _
                                                    qtyToMove, _
                                                    Reference, _
                                                    AdditionalMsg, _
                                                    "", _
                                                    txtM_DestNo.Text)
            End If
        ElseIf rbM_SourceFromCarton.Checked And rbM_DestToCarton.Checked Then
            ' Moving from carton to carton
            If m_CreateNewDestBin Then
                ' A new destination carton is put on the same pallet as the source carton.
                result = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtM_Client.Text, _
                                                   ItemID, _
                                                   txtM_SourceNo.Text, _
                                                   m_DestinationLocation.Warehouse, _
                                                   m_DestinationLocation.Location, _
                                                   m_SourceCartonInfo.PalletNo, _
                                                   qtyToMove, _
                                                   Reference, _
                                                   AdditionalMsg, _
                                                   txtM_SourceNo.Text, txtM_DestNo.Text)
            Else
                ' An existing destination carton is addressed through its own pallet, as in the
                ' pallet-to-carton case.
                result = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtM_Client.Text, _
                                                   ItemID, _
                                                   txtM_SourceNo.Text, _
                                                   m_DestinationLocation.Warehouse, _
                                                   m_DestinationLocation.Location, _
                                                   m_DestCartonInfo.PalletNo, _
                                                   qtyToMove, _
                                                   Reference, _
                                                   AdditionalMsg, _
                                                   txtM_SourceNo.Text, txtM_DestNo.Text)
            End If

        ElseIf rbM_SourceFromCarton.Checked And rbM_DestToPallet.Checked Then
            ' Moving from carton to pallet
            result = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtM_Client.Text, _
                                                   ItemID, _
                                                   m_SourceCartonInfo.PalletNo, _
                                                   m_DestinationLocation.Warehouse, _
                                                   m_DestinationLocation.Location, _
                                                   txtM_DestNo.Text, _
                                                   qtyToMove, _
                                                   Reference, _
                                                   AdditionalMsg, _
                                                   txtM_SourceNo.Text, "")
        Else
            ' Reached when none of the four radio pairings matches. No call is made.
            Sound_Error()
            ErrorMsgBox("System Error! An unsupported function has been triggered!", "Error!")
            Exit Sub
        End If

        ' The message returned by the call is shown in the status box whether the move succeeded
        ' or failed.
        txtS_StatusMessage.Text = AdditionalMsg
        ' A nonzero result is shown as an error code together with the returned message, and both
        ' lists stay unchanged.
        If result <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + result.ToString + vbNewLine + vbNewLine + AdditionalMsg, Me.Text)
        Else
            Sound_OK()

            ' When both sides use the same bin type, the lists share a column layout, so the moved
            ' row is copied straight into the destination list. Mixed pairings mark the
            ' destination dirty so it is rebuilt on the next visit.
            If (rbM_SourceFromPallet.Checked And rbM_DestToPallet.Checked) Or _
            (rbM_SourceFromCarton.Checked And rbM_DestToCarton.Checked) Then

                itm = New ListViewItem()
                ' The row label continues the destination count. With 3 rows already present, the
                ' copied row is labelled 4 and inserted at the top.
                Dim NextIndex As Integer = lvwI_Destination.Items.Count + 1

                ' The clone keeps every column of the source row; only the label and the quantity
                ' are replaced.
                itm = CType(lvwI_Source.Items(itemIdx).Clone, ListViewItem)

                With itm
                    .Text = NextIndex

                    If rbM_SourceFromPallet.Checked Then
                        .SubItems(3).Text = CStr(qtyToMove)
                    Else
                        .SubItems(3).Text = CStr(qtyToMove)
                    End If
                End With
                lvwI_Destination.Items.Insert(0, itm)
            Else
                m_DestDirty = True
            End If

            ' A full move removes the source row. With 10 in the bin, moving 10 removes the row,
            ' while moving 4 leaves the row showing 6. The source is not marked dirty, so the tab
            ' keeps these local edits until the next refresh.
            If qtyToMove = sourceQtyInBin Then
                lvwI_Source.Items.Remove(lvwI_Source.Items(itemIdx))
            Else

                If rbM_SourceFromPallet.Checked Then
                    lvwI_Source.Items(itemIdx).SubItems(3).Text = CStr(sourceQtyInBin - qtyToMove)
                Else
                    lvwI_Source.Items(itemIdx).SubItems(3).Text = CStr(sourceQtyInBin - qtyToMove)
                End If
            End If

            txtS_QtyToMove.Text = ""
        End If
    End Sub

#End Region

#Region "Tab Control"
    ''' <summary>
    ''' Remembers the page being left and then sets up the newly selected page. False is passed
    ''' because the control has already changed its index.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' m_PreviousTabControlPage changes here whenever the page being left is TAB_LAST or
        ' earlier.
        If m_CurrentTabControlPage <= TAB_LAST Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
        End If
        SwitchTabPage(TabControl1.SelectedIndex, False)
    End Sub
    ''' <summary>
    ''' Sets up the menu items for the target page and refreshes its list if it is dirty. When
    ''' InSetSelectedIndexFlag is True, it also moves the tab control itself. Leaving the main tab
    ''' is refused when the source and destination are the same bin.
    ''' </summary>
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer
        If (m_CurrentTabControlPage = TAB_MAIN) Then
            If rbM_SourceFromPallet.Checked And rbM_DestToPallet.Checked Then
                ' The check applies only when both sides are the same bin type, so pallet 100 and
                ' carton 100 may be paired. Going back to TAB_MAIN and exiting leaves
                ' m_CurrentTabControlPage unchanged.
                If txtM_SourceNo.Text <> "" And txtM_DestNo.Text <> "" And txtM_SourceNo.Text = txtM_DestNo.Text Then
                    Sound_Error()
                    ErrorMsgBox("Source and Destination Pallets cannot be the same!", Me.Text)
                    TabControl1.SelectedIndex = TAB_MAIN
                    Exit Function
                End If
            End If
            If rbM_SourceFromCarton.Checked And rbM_DestToCarton.Checked Then
                If txtM_SourceNo.Text <> "" And txtM_DestNo.Text <> "" And txtM_SourceNo.Text = txtM_DestNo.Text Then
                    Sound_Error()
                    ErrorMsgBox("Source and Destination Cartons cannot be the same!", Me.Text)
                    TabControl1.SelectedIndex = TAB_MAIN
                    Exit Function
                End If
            End If
        End If
        ' Any index past TAB_LAST is not set up as a page; the control returns to the previously
        ' visited page.
        If InTargetTabPage > TAB_LAST Then
            ' Going to the last TAB page, switch to the previous visited page.
            TabControl1.SelectedIndex = m_PreviousTabControlPage
            m_CurrentTabControlPage = m_PreviousTabControlPage
        Else
            Select Case InTargetTabPage
                Case TAB_MAIN
                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Refresh")

                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case TAB_SOURCE
                    MenuItem1.Text = ""
                    MenuItem2.Text = ML_Text("Refresh")

                    MenuItem1.Enabled = False
                    MenuItem2.Enabled = True

                    ' Entering the tab reloads from the database only when the side is dirty, so
                    ' switching back and forth keeps any local edits made by a move.
                    If m_SourceDirty Then
                        RefreshSourcePage(True)
                    End If

                Case TAB_DEST
                    MenuItem1.Text = ""
                    MenuItem2.Text = ML_Text("Refresh")

                    MenuItem1.Enabled = False
                    MenuItem2.Enabled = True

                    If m_DestDirty Then
                        RefreshDestPage(True)
                    End If

            End Select
            ' Callers that move the tab themselves record the current page as previous first. The
            ' handler path passes False because the control has already changed.
            If InSetSelectedIndexFlag Then
                m_PreviousTabControlPage = m_CurrentTabControlPage
                TabControl1.SelectedIndex = InTargetTabPage
            End If

            ' Taken from the control rather than the argument, so it reflects the page actually
            ' shown.
            m_CurrentTabControlPage = TabControl1.SelectedIndex
        End If
    End Function

#End Region

#Region "Main Tab"
    ''' <summary>
    ''' Builds the column layouts of both lists to match the current pallet or carton choice,
    ''' without loading any rows.
    ''' </summary>
    Private Sub InitListView()
        If rbM_SourceFromPallet.Checked Then
            InitPalletItemListView(lvwI_Source)
        Else
            InitCartonItemListView(lvwI_Source)
        End If

        If rbM_DestToPallet.Checked Then
            InitPalletItemListView(lvwI_Destination)
        Else
            InitCartonItemListView(lvwI_Destination)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the source button, no client validation runs before the destination popup opens.
    ''' </summary>
    Private Sub btnM_Dest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_Dest.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        If rbM_DestToPallet.Checked Then
            g_frmPopup.PopupPalletNos(Me, txtM_DestNo, txtM_Client.Text, g_UserProfile.UserID)
        Else
            g_frmPopup.PopupCartonNos(Me, txtM_DestNo, txtM_Client.Text, g_UserProfile.UserID, m_ClientInfo.CartonMethod)
        End If
    End Sub

    ''' <summary>
    ''' Generates a new source number only. The info object is not primed, so
    ''' ValidateSourceNoTextbox will look the number up.
    ''' </summary>
    Private Sub btnM_SourceNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_SourceNew.Click
        Dim NewNo As String
        If rbM_SourceFromPallet.Checked Then
            NewNo = SP_RF3_GET_NEW_PALLET_NO(txtM_Client.Text, "")
        Else
            NewNo = SP_RF3_GET_NEW_CARTON_NO(txtM_Client.Text)
        End If
        txtM_SourceNo.Text = NewNo
        m_SourceDirty = True
    End Sub
    ''' <summary>
    ''' Primes the destination info object with the client and new number, and sets
    ''' m_CreateNewDestBin. ValidateDestNoTexbox then sees a match and skips the existence check for
    ''' this bin that does not exist yet.
    ''' </summary>
    Private Sub btnM_DestNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_DestNew.Click
        Dim NewNo As String

        If rbM_DestToPallet.Checked Then
            NewNo = SP_RF3_GET_NEW_PALLET_NO(txtM_Client.Text, "")
            m_DestPalletInfo.Client = txtM_Client.Text
            m_DestPalletInfo.PalletNo = NewNo
        Else
            NewNo = SP_RF3_GET_NEW_CARTON_NO(txtM_Client.Text)
            m_DestCartonInfo.Client = txtM_Client.Text
            m_DestCartonInfo.CartonNo = NewNo
        End If
        m_CreateNewDestBin = True
        txtM_DestNo.Text = NewNo
        m_DestDirty = True
    End Sub
    ''' <summary>
    ''' Handles both radios of the pair, so each toggle runs it twice with the same outcome. Marking
    ''' the side dirty makes the list rebuild with the layout for the new type.
    ''' </summary>
    Private Sub rbM_SourcePallet_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbM_SourceFromPallet.CheckedChanged, rbM_SourceFromCarton.CheckedChanged
        If rbM_SourceFromPallet.Checked Then
            btnM_Source.Text = "Pallet"
        Else
            btnM_Source.Text = "Carton"
        End If
        m_SourceDirty = True
    End Sub
    Private Sub rbM_DestToPallet_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbM_DestToPallet.CheckedChanged, rbM_DestToCarton.CheckedChanged
        If rbM_DestToPallet.Checked Then
            btnM_Dest.Text = "Pallet"
        Else
            btnM_Dest.Text = "Carton"
        End If
        m_DestDirty = True
    End Sub
    ''' <summary>
    ''' On Enter, it runs the text through ProcessText2 and checks the pallet or carton data
    ''' identifier. An empty result is ignored; otherwise the source is validated and focus moves to
    ''' the destination field.
    ''' </summary>
    Private Sub txtM_SourceNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtM_SourceNo.KeyUp

        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtM_SourceNo)
        If rbM_SourceFromPallet.Checked Then
            ' DI_ProcessText returns False when the identifier required for this client is
            ' missing, and the error names that identifier.
            If Not DI_ProcessText(txtM_SourceNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) Then
                Sound_Error()
                ErrorMsgBox("""" & txtM_SourceNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                SetFocusTextbox(txtM_SourceNo, False)
                Exit Sub
            End If
        Else
            If Not DI_ProcessText(txtM_SourceNo, m_ClientInfo.DataIdentifier.DI_CartonNo, m_ClientInfo.DIEnabledFlag) Then
                Sound_Error()
                ErrorMsgBox("""" & txtM_SourceNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_CartonNo & """!", Me.Text)
                SetFocusTextbox(txtM_SourceNo, False)
                Exit Sub
            End If
        End If

        If txtM_SourceNo.Text = "" Then Exit Sub

        If Not ValidateSourceNoTextbox() Then
            txtM_SourceNo.Focus()
            Exit Sub
        End If
        ' The source is marked dirty only after validation succeeds, so the source tab redraws
        ' from the freshly looked-up object.
        m_SourceDirty = True
        txtM_DestNo.Focus()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Destination counterpart of txtM_SourceNo_KeyUp. Focus stays in the field after validation.
    ''' </summary>
    Private Sub txtM_DestNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtM_DestNo.KeyUp

        If e.KeyCode <> Keys.Enter Then Exit Sub
        ProcessText2(txtM_DestNo)
        If rbM_DestToPallet.Checked Then
            If Not DI_ProcessText(txtM_DestNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) Then
                Sound_Error()
                ErrorMsgBox("""" & txtM_DestNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                SetFocusTextbox(txtM_DestNo, False)
                Exit Sub
            End If
        Else
            If Not DI_ProcessText(txtM_DestNo, m_ClientInfo.DataIdentifier.DI_CartonNo, m_ClientInfo.DIEnabledFlag) Then
                Sound_Error()
                ErrorMsgBox("""" & txtM_DestNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_CartonNo & """!", Me.Text)
                SetFocusTextbox(txtM_DestNo, False)
                Exit Sub
            End If
        End If

        If txtM_DestNo.Text = "" Then Exit Sub

        If Not ValidateDestNoTexbox() Then
            txtM_DestNo.Focus()
            Exit Sub
        End If
        m_DestDirty = True
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns False and shows an error when the destination number does not resolve to an existing
    ''' bin. After a successful lookup, it copies the bin's warehouse and location into
    ''' m_DestinationLocation for the move.
    ''' </summary>
    Private Function ValidateDestNoTexbox() As Boolean
        If rbM_DestToPallet.Checked Then
            If (Not (m_DestPalletInfo.Client = txtM_Client.Text)) Or _
               (Not (m_DestPalletInfo.PalletNo = txtM_DestNo.Text)) Or _
               (Not m_CreateNewDestBin AndAlso Not m_DestPalletInfo.PalletExists) Then
                ' Any lookup means the number no longer refers to the generated bin, so the
                ' new-bin state is dropped before the existence check.
                m_CreateNewDestBin = False
                ShowWaitCursor()
                m_DestPalletInfo.ListProcessingMode() = 8
                m_DestPalletInfo.Client = txtM_Client.Text
                m_DestPalletInfo.PalletNo = txtM_DestNo.Text
                HideWaitCursor()
                If Not (m_DestPalletInfo.PalletExists) Then
                    Sound_Error()
                    ErrorMsgBox("Pallet " & txtM_DestNo.Text & " does not exist!", Me.Text)
                    Return False
                End If
                m_DestinationLocation.Warehouse = m_DestPalletInfo.Warehouse
                m_DestinationLocation.Location = m_DestPalletInfo.Location
            End If
        Else
            If (Not (m_DestCartonInfo.Client = txtM_Client.Text)) Or _
               (Not (m_DestCartonInfo.CartonNo = txtM_DestNo.Text)) Or _
               (Not m_CreateNewDestBin AndAlso Not m_DestCartonInfo.CartonExists) Then
                m_CreateNewDestBin = False
                ShowWaitCursor()
                m_DestCartonInfo.CartonMethod = m_ClientInfo.CartonMethod
                m_DestCartonInfo.Client = txtM_Client.Text
                m_DestCartonInfo.CartonNo = txtM_DestNo.Text
                HideWaitCursor()
                If Not (m_DestCartonInfo.CartonExists) Then
                    Sound_Error()
                    ErrorMsgBox("Carton " & txtM_DestNo.Text & " does not exist!", Me.Text)
                    Return False
                End If
                m_DestinationLocation.Warehouse = m_DestCartonInfo.Warehouse
                m_DestinationLocation.Location = m_DestCartonInfo.Location
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Item-based search is offered for pallets only. A carton choice is refused before any state
    ''' changes.
    ''' </summary>
    Private Sub btnM_SourceFindByItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_SourceFindByItem.Click
        If Not rbM_SourceFromPallet.Checked Then
            Sound_Error()
            ErrorMsgBox("This function does not support the 'From Carton' option.", Me.Text)
            Exit Sub
        End If
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        m_SourceDirty = True
        If m_frmSelectByItem Is Nothing Then
            m_frmSelectByItem = New frmSelectByItem
        End If
        With m_frmSelectByItem
            If rbM_SourceFromPallet.Checked Then
                .BinType = frmSelectByItem.BinTypeEnum.PALLET
            Else
                .BinType = frmSelectByItem.BinTypeEnum.CARTON
            End If
            .Client = txtM_Client.Text
            .CartonMethod = m_ClientInfo.CartonMethod
            .CallingForm = Me
            .CallingFormFocusControl = txtM_SourceNo
            .ShowForm()
        End With
    End Sub

    Private Sub btnM_DestFindByItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_DestFindByItem.Click
        If Not rbM_DestToPallet.Checked Then
            Sound_Error()
            ErrorMsgBox("This function does not support the 'To Carton' option.", Me.Text)
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        m_DestDirty = True
        If m_frmSelectByItem Is Nothing Then
            m_frmSelectByItem = New frmSelectByItem
        End If
        With m_frmSelectByItem
            If rbM_DestToPallet.Checked Then
                .BinType = frmSelectByItem.BinTypeEnum.PALLET
            Else
                .BinType = frmSelectByItem.BinTypeEnum.CARTON
            End If
            .Client = txtM_Client.Text
            .CartonMethod = m_ClientInfo.CartonMethod
            .CallingForm = Me
            .CallingFormFocusControl = txtM_DestNo
            .ShowForm()
        End With
    End Sub
#End Region

#Region "Source Tab"

    ''' <summary>
    ''' On Enter, it strips the quantity data identifier and checks the number. The helper returns 0
    ''' for success, -1 for a missing identifier, and any other value for text that is not numeric;
    ''' only the last case clears the field.
    ''' </summary>
    Private Sub txtS_QtyToMove_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS_QtyToMove.KeyUp
        Dim i As Integer = 0 'qty
        Dim strTemp As String = ""
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtS_QtyToMove)

            ' The original text is kept before the helper can rewrite the textbox, so the error
            ' message shows what was scanned.
            strTemp = txtS_QtyToMove.Text
            i = DI_ProcessQtyText(txtS_QtyToMove, m_ClientInfo.DataIdentifier.DI_Qty, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode)

            If i <> 0 Then
                Sound_Error()
                If i = -1 Then
                    ErrorMsgBox("""" & strTemp & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_Qty & """!", Me.Text)
                Else
                    ErrorMsgBox("""" & strTemp & """ does not contain a valid numeric value!", Me.Text)
                    txtS_QtyToMove.Text = ""
                End If
                SetFocusTextbox(txtS_QtyToMove, False)
                Exit Sub
            Else
                If txtS_QtyToMove.Text = "" Then
                    Exit Sub
                End If
            End If
        End If
    End Sub

#End Region

    Private Sub txtM_Client_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtM_Client.TextChanged


    End Sub
End Class
