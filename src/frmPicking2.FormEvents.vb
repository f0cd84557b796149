' Drives the picking form's lifecycle: loading prepares the list views, menus and empty pages,
' restores the client and the last pick mode, and chooses the pallet label from system config.
' Each time the form is activated again, m_LastActiveControlName says which lookup button's dialog
' has just returned. The matching branch copies the g_frmPopup or g_frmOption result into its
' fields, may clear pages or load an SO or WO record, and sets g_FocusControl. Closing and Closed
' hand off to the shared ClosingForm and CloseForm helpers, and InitListView builds every grid's
' column layout once during Load.
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ClassLibrary.clsUtility
Imports WMS_RF3_ClassLibrary.clsConstant
Imports NetworkPrintingHelper


Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Events Handler - Form"

    ''' <summary>
    ''' Only acts when m_LastActiveControlName holds a button name. Each matched Case blanks it
    ''' first, and it is blanked again after the Select, so a later activation without a new dialog
    ''' does nothing and never replays an old result.
    ''' </summary>
    Private Sub frmPicking_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case Is = "btnH_Client"
                    m_LastActiveControlName = ""
                    ' If the popup was dismissed without a selection the fields stay untouched,
                    ' but the focus target below is still chosen.
                    If g_frmPopup.IsSelected Then
                        ' Picking the client already shown changes nothing, so the loaded header
                        ' and detail are kept.
                        If Not g_frmPopup.SelectedResult = txtH_Client.Text Then
                            ' Both pages are cleared before the new client is written, so no order
                            ' data from the previous client survives the switch.
                            ClearHeaderPage()
                            ClearDetailPage()

                            txtH_Client.Text = g_frmPopup.SelectedResult
                            ' IsActive, Status and CustomisationCode are read from m_ClientInfo
                            ' after this assignment, so they describe the newly chosen client.
                            m_ClientInfo.Client = txtH_Client.Text

                            ' An inactive client is rejected: error sound, a message such as
                            ' "<client> is <status>", then both the text box and
                            ' m_ClientInfo.Client are blanked.
                            If Not m_ClientInfo.IsActive Then
                                Sound_Error()
                                ErrorMsgBox(m_ClientInfo.Client & " is " & m_ClientInfo.Status, Me.Text)

                                txtH_Client.Text = ""
                                m_ClientInfo.Client = ""
                            Else
                                If m_ClientInfo.Client <> "" Then
                                    Call RememberClient(txtH_Client.Text)

                                    ' Clients with customisation code "BELDAVIK" or "2" are
                                    ' switched to pick-by-SO mode whenever they are chosen here.
                                    If m_ClientInfo.CustomisationCode = "BELDAVIK" Or m_ClientInfo.CustomisationCode = "2" Then
                                        rbH_PickBySO.Checked = True
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Focus goes to the order field of the checked pick mode whenever a client is
                    ' set.
                    If txtH_Client.Text = "" Then
                        ' An empty client keeps focus on the client field; otherwise focus goes to
                        ' the SO or WO field, whichever matches the checked radio button.
                        g_FocusControl = txtH_Client
                    ElseIf rbH_PickBySO.Checked Then
                        g_FocusControl = txtH_SONo
                    Else
                        g_FocusControl = txtH_WONo
                    End If
                Case Is = "btnH_SONo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' Reselecting the same SO number is a no-op; a different one clears both
                        ' pages before loading.
                        If Not g_frmPopup.SelectedResult = txtH_SONo.Text Then
                            ClearHeaderPage()
                            ClearDetailPage()

                            txtH_SONo.Text = g_frmPopup.SelectedResult

                            ' GetSORecord runs only when client and SO number are both non-empty;
                            ' with no client, the SO number is shown but nothing is loaded.
                            If txtH_Client.Text <> "" And txtH_SONo.Text <> "" Then GetSORecord()
                        End If
                    End If

                    g_FocusControl = txtH_SONo
                Case Is = "btnH_WONo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If Not g_frmPopup.SelectedResult = txtH_WONo.Text Then
                            ClearHeaderPage()
                            ClearDetailPage()

                            txtH_WONo.Text = g_frmPopup.SelectedResult

                            ' Same rule as the SO branch: the WO record is loaded only when a
                            ' client is also set.
                            If txtH_Client.Text <> "" And txtH_WONo.Text <> "" Then GetWORecord()
                        End If
                    End If

                    g_FocusControl = txtH_WONo
                Case Is = "btnTQ_ViewPallet"
                    m_LastActiveControlName = ""
                    ' The view-pallet dialog returns no value here; only focus moves to the pack
                    ' pallet combo.
                    g_FocusControl = cboTQ_PackPalletNo
                Case Is = "btnTQ_UOM"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' The UOM text is replaced only when the chosen value differs, and nothing
                        ' else on the page is reset.
                        If Not g_frmPopup.SelectedResult = txtTQ_UOM.Text Then
                            txtTQ_UOM.Text = g_frmPopup.SelectedResult
                        End If
                    End If

                    g_FocusControl = txtTQ_UOM
                Case Is = "btnTSK_UOM"
                    m_LastActiveControlName = ""
                    ' Unlike btnTQ_UOM, this branch writes the result even when it equals the
                    ' current text.
                    If g_frmPopup.IsSelected Then txtTSK_UOM.Text = g_frmPopup.SelectedResult
                    g_FocusControl = txtTSK_UOM
                Case Is = "btnTQ_Location"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' The location popup supplies location, pallet, warehouse and (for the
                        ' task pages) zone as SelectedResult through SelectedResult4.
                        If Not g_frmPopup.SelectedResult = txtTQ_WOLocationFrom.Text Then
                            txtTQ_WOLocationFrom.Text = g_frmPopup.SelectedResult
                            txtTQ_WOPalletFrom.Text = g_frmPopup.SelectedResult2
                            m_TQ_Warehouse = g_frmPopup.SelectedResult3
                            ' Warehouse is set before Location on m_TempLocation, and the Zone
                            ' read below comes from that object after both are set.
                            m_TempLocation.Warehouse = m_TQ_Warehouse
                            m_TempLocation.Location = txtTQ_WOLocationFrom.Text

                            txtTQ_WOZoneFrom.Text = m_TempLocation.Zone
                        End If
                    End If

                    ' Focus goes to txtTQ_Location, not to the WO location field that was just
                    ' filled.
                    g_FocusControl = txtTQ_Location
                Case Is = "btnTSK_Location"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If Not g_frmPopup.SelectedResult = txtTSK_Location.Text Then
                            ' With the warehouse check-digit flag at "Y", only the zone is taken
                            ' from the popup; location text and m_PickingLocation.Location are
                            ' blanked and focus returns to the location field for entry.
                            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                                txtTSK_WOZoneFrom.Text = g_frmPopup.SelectedResult4
                                txtTSK_Location.Text = ""
                                m_PickingLocation.Location = ""

                                g_FocusControl = txtTSK_Location
                            Else
                                txtTSK_WOZoneFrom.Text = g_frmPopup.SelectedResult4
                                txtTSK_Location.Text = g_frmPopup.SelectedResult
                                txtTSK_PalletNo.Text = g_frmPopup.SelectedResult2
                                ' m_PickingLocation keeps the same warehouse and location as the
                                ' text box; the pallet popup branches compare against it.
                                m_PickingLocation.Warehouse = g_frmPopup.SelectedResult3
                                m_PickingLocation.Location = g_frmPopup.SelectedResult

                                ' After a full location fill, focus moves on to the SKU field when
                                ' Panel_TSK is enabled, or to the pallet field when it is not.
                                If Panel_TSK.Enabled Then
                                    g_FocusControl = txtTSK_SkuNo
                                Else
                                    g_FocusControl = txtTSK_PalletNo
                                End If
                            End If
                        Else
                            g_FocusControl = txtTSK_Location
                        End If
                    Else
                        g_FocusControl = txtTSK_Location
                    End If
                ' Same handling as btnTSK_Location, but for the item-serial page's controls and
                ' Panel_TIS.
                Case Is = "btnTIS_Location"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If Not g_frmPopup.SelectedResult = txtTIS_Location.Text Then
                            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
                                txtTIS_WOZoneFrom.Text = g_frmPopup.SelectedResult4
                                txtTIS_Location.Text = ""
                                m_PickingLocation.Location = ""

                                g_FocusControl = txtTIS_Location
                            Else
                                txtTIS_WOZoneFrom.Text = g_frmPopup.SelectedResult4
                                txtTIS_Location.Text = g_frmPopup.SelectedResult
                                txtTIS_PalletNo.Text = g_frmPopup.SelectedResult2
                                m_PickingLocation.Warehouse = g_frmPopup.SelectedResult3
                                m_PickingLocation.Location = g_frmPopup.SelectedResult

                                If Panel_TIS.Enabled Then
                                    g_FocusControl = txtTIS_ItemNo
                                Else
                                    g_FocusControl = txtTIS_PalletNo
                                End If
                            End If
                        Else
                            g_FocusControl = txtTIS_Location
                        End If
                    Else
                        g_FocusControl = txtTIS_Location
                    End If
                Case Is = "btnTSK_PalletFrom"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' The pallet popup is compared on SelectedResult2, the pallet number.
                        ' Choosing the current pallet again only returns focus to the pallet
                        ' field.
                        If Not g_frmPopup.SelectedResult2 = txtTSK_PalletNo.Text Then
                            ' Location, zone and m_PickingLocation are rewritten only when the
                            ' chosen pallet sits in a different location or warehouse; for the
                            ' same location, the existing zone text is kept.
                            If g_frmPopup.SelectedResult <> m_PickingLocation.Location Or g_frmPopup.SelectedResult3 <> m_PickingLocation.Warehouse Then
                                txtTSK_Location.Text = g_frmPopup.SelectedResult
                                txtTSK_WOZoneFrom.Text = g_frmPopup.SelectedResult4
                                m_PickingLocation.Warehouse = g_frmPopup.SelectedResult3
                                m_PickingLocation.Location = g_frmPopup.SelectedResult
                            End If

                            ' The pallet is written in every changed-pallet case, whether or not
                            ' the location was updated above.
                            txtTSK_PalletNo.Text = g_frmPopup.SelectedResult2
                            If Panel_TSK.Enabled Then
                                g_FocusControl = txtTSK_SkuNo
                            Else
                                g_FocusControl = txtTSK_PalletNo
                            End If
                        Else
                            g_FocusControl = txtTSK_PalletNo
                        End If
                    Else
                        g_FocusControl = txtTSK_PalletNo
                    End If
                Case Is = "btnTIS_PalletFrom"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If Not g_frmPopup.SelectedResult2 = txtTIS_PalletNo.Text Then
                            ' Mirrors the btnTSK_PalletFrom rule for the item-serial page.
                            If g_frmPopup.SelectedResult <> m_PickingLocation.Location Or g_frmPopup.SelectedResult3 <> m_PickingLocation.Warehouse Then
                                txtTIS_Location.Text = g_frmPopup.SelectedResult
                                txtTIS_WOZoneFrom.Text = g_frmPopup.SelectedResult4
                                m_PickingLocation.Warehouse = g_frmPopup.SelectedResult3
                                m_PickingLocation.Location = g_frmPopup.SelectedResult
                            End If

                            txtTIS_PalletNo.Text = g_frmPopup.SelectedResult2
                            If Panel_TIS.Enabled Then
                                g_FocusControl = txtTIS_ItemNo
                            Else
                                g_FocusControl = txtTIS_PalletNo
                            End If
                        Else
                            g_FocusControl = txtTIS_PalletNo
                        End If
                    Else
                        g_FocusControl = txtTIS_PalletNo
                    End If
                ' Both view-pallet buttons only send focus back to their page's pack pallet combo.
                Case Is = "btnTSK_ViewPallet"
                    m_LastActiveControlName = ""
                    g_FocusControl = cboTSK_PackPalletNo
                Case Is = "btnTIS_ViewPallet"
                    m_LastActiveControlName = ""
                    g_FocusControl = cboTIS_PackPalletNo
                Case Is = "btnH_ClosePick"
                    m_LastActiveControlName = ""
                    ' Option 1 back-orders the SO and option 2 closes it; any other option, or no
                    ' selection, does nothing, and focus returns to the SO field either way.
                    If g_frmOption.IsSelected Then
                        Select Case g_frmOption.SelectedOption
                            Case 1
                                BackOrderSO()
                            Case 2
                                CloseSO()
                        End Select
                    End If

                    g_FocusControl = txtH_SONo
                ' Listed so this button's name is cleared; focus is not changed for it.
                Case Is = "btnTQ_QtyBal"
                    m_LastActiveControlName = ""
            End Select

            m_LastActiveControlName = ""
        End If
    End Sub

    Private Sub frmPicking_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The CancelEventArgs is passed on, so ClosingForm can cancel the close.
        ClosingForm(Me, e)
    End Sub

    ''' <summary>
    ''' Load order: size and menu, column layouts, captions, display modes, cleared pages, then
    ''' client, pick mode and label settings, with ML_InitCaptions last over the finished controls.
    ''' </summary>
    Private Sub frmPicking_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)

        ' Init List View
        InitListView()
        InitDIListview(lvwTQ_ListView)

        ' Init tab captions
        InitTabCaptions()

        ' Holds the user config value that decides the initial pick mode below.
        Dim userDefaultStorerKey As String

        ' Init MenuItem Caption
        MenuItem1.Text = ML_Text("<- Prev")
        MenuItem2.Text = ML_Text("Next ->")

        ' The form opens on its first tab, so Prev starts disabled and Next enabled.
        MenuItem1.Enabled = False
        MenuItem2.Enabled = True

        With cboOI_ItemDisplayMode
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Add(ML_Text("Open Items"))
            .Items.Add(ML_Text("Picked Items"))
            .Items.Add(ML_Text("All Items"))
        End With
        ' Index 0 is "Open Items", the first entry added above.
        cboOI_ItemDisplayMode.SelectedIndex = 0

        lvwOI_Listview.Items.Clear()
        m_lvwD_ListviewPrivate.Items.Clear()

        lvwTH_Listview.Items.Clear()

        ' Clear every fields
        ClearHeaderPage()
        ClearDetailPage()

        ClearTrxPage()
        ClearTrxHistoryPage()

        ' Starts from the globally remembered client; the Activated handler later writes a newly
        ' chosen one back through RememberClient.
        txtH_Client.Text = g_Client
        m_ClientInfo.Client = g_Client

        ' Both product-info objects use the ATTR_UOM query mode for their lookups.
        m_ProductInfo.QueryMode = clsProductInfo.QueryMode_Enum.ATTR_UOM
        m_PickLinePrivateItemInfo.QueryMode = clsProductInfo.QueryMode_Enum.ATTR_UOM

        ' Only the exact string "TRUE" selects pick-by-SO; any other value, including empty,
        ' selects pick-by-WO.
        userDefaultStorerKey = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_PICK_BY_SO_MODE")
        If userDefaultStorerKey = "TRUE" Then
            rbH_PickBySO.Checked = True
        Else
            rbH_PickByWO.Checked = True
        End If

        btnTQ_Serial.Visible = False

        ResetTrxSKUPage()
        ResetTrxSerialPage()

        ' The setting's value is taken from element (1) of the returned result. "OFF" gives an
        ' empty label name and "ALT" reads the alternate label. Any other mode, including empty,
        ' reads the standard label and falls back to a fixed report name when that is blank.
        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_MODE")(1)
        If m_PalletLabelMode = "OFF" Then
            m_PalletLabelName = ""
        ElseIf m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_ALT")(1)
        Else
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_PICK_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then m_PalletLabelName = "SYSRPT - RF PICKING DESPATCH PALLET LABEL"
        End If

        ' With debugging enabled, the config-chosen mode is overridden: WO mode with a fixed
        ' client and WO number, and the record is loaded at once.
        If clsDebugInfo.DebugEnabled Then
            rbH_PickByWO.Checked = True
            txtH_Client.Text = "VELRALIA"
            txtH_WONo.Text = "00000337"

            GetWORecord()
        End If

        ML_InitCaptions(Me)
    End Sub

    Private Sub frmPicking_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' CloseForm runs only when MinimizeBox is False.
        If Me.MinimizeBox = False Then CloseForm(Me)
    End Sub

#End Region


#Region "Init Fields"

    ''' <summary>
    ''' Sets up every grid's columns. Each column's position here is its sub-item index, so
    ''' reordering columns changes the index of every column after it.
    ''' </summary>
    Private Sub InitListView()
        ' The first three lists add columns without clearing them first, so each extra call would
        ' append another full set; the later lists clear theirs.
        With lvwTQ_ListView
            With .Columns
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Param", -1, ""))
                .Add(LV_GridColumnHeader("Value", -1, ""))
                .Add(LV_GridColumnHeader("DI Type", 0, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        ' The private TQ list gets exactly the same four columns as lvwTQ_ListView.
        With m_lvwTQ_ListviewPrivate
            With .Columns
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Param", -1, ""))
                .Add(LV_GridColumnHeader("Value", -1, ""))
                .Add(LV_GridColumnHeader("DI Type", 0, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        ' 38 columns in all. For example RecNum sits at index 14, Task # at 33 and SO Line No at
        ' 37.
        With lvwOI_Listview
            With .Columns
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Item No", -1, ""))
                .Add(LV_GridColumnHeader("Qty Req", -1, ""))
                .Add(LV_GridColumnHeader("Qty Picked", -1, ""))
                .Add(LV_GridColumnHeader("Qty Open", -1, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Grade", -1, ""))
                .Add(LV_GridColumnHeader("Lot No", -1, ""))
                .Add(LV_GridColumnHeader("Batch No", -1, ""))
                .Add(LV_GridColumnHeader("Cust Lot", -1, ""))
                .Add(LV_GridColumnHeader("Pallet", -1, ""))
                .Add(LV_GridColumnHeader("Zone", -1, ""))
                .Add(LV_GridColumnHeader("Location", -1, ""))
                .Add(LV_GridColumnHeader("Item Desc", -1, ""))
                .Add(LV_GridColumnHeader("RecNum", 0, ""))
                .Add(LV_GridColumnHeader("Despatch", 0, ""))
                .Add(LV_GridColumnHeader("Pallet To", 0, ""))
                .Add(LV_GridColumnHeader("Item Size", -1, ""))
                .Add(LV_GridColumnHeader("Item Color", -1, ""))
                .Add(LV_GridColumnHeader("Item Class", -1, ""))
                .Add(LV_GridColumnHeader("Supplier", -1, ""))
                .Add(LV_GridColumnHeader("Owner", -1, ""))
                .Add(LV_GridColumnHeader("Country", -1, ""))
                .Add(LV_GridColumnHeader("PPQ Packing", -1, ""))
                .Add(LV_GridColumnHeader("PPQ Qty", -1, ""))
                .Add(LV_GridColumnHeader("UDF1", -1, ""))
                .Add(LV_GridColumnHeader("UDF2", -1, ""))
                .Add(LV_GridColumnHeader("UDF3", -1, ""))
                .Add(LV_GridColumnHeader("UDF4", -1, ""))
                .Add(LV_GridColumnHeader("UDF5", -1, ""))
                .Add(LV_GridColumnHeader("Expiry Date", -1, ""))
                .Add(LV_GridColumnHeader("Mfg Date", -1, ""))
                .Add(LV_GridColumnHeader("Task/Act", 0, ""))
                .Add(LV_GridColumnHeader("Task #", 5, ""))
                .Add(LV_GridColumnHeader("Act #", 5, ""))
                .Add(LV_GridColumnHeader("Remark", -1, ""))
                .Add(LV_GridColumnHeader("SO No", -1, ""))
                .Add(LV_GridColumnHeader("SO Line No", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        ' Item detail
        With lvwID_Listview
            ' Items and columns are cleared first, so this list always ends with exactly these
            ' three columns.
            .Items.Clear()

            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", 5, ""))
                .Add(LV_GridColumnHeader("Param", -1, ""))
                .Add(LV_GridColumnHeader("Value", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With


        ' Trx History
        With lvwTH_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Item No", -1, ""))
                .Add(LV_GridColumnHeader("Type", -1, ""))
                .Add(LV_GridColumnHeader("P/C/S No", -1, ""))
                .Add(LV_GridColumnHeader("Qty", -1, ""))
                .Add(LV_GridColumnHeader("SO No", -1, ""))
                .Add(LV_GridColumnHeader("WO No", -1, ""))
                .Add(LV_GridColumnHeader("Time", -1, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With


        ' SKU
        With lvwTSK_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("SKU No", 15, ""))
                .Add(LV_GridColumnHeader("Scan Qty", 10, ""))
                .Add(LV_GridColumnHeader("Extended Qty", 10, ""))
                .Add(LV_GridColumnHeader("Item No", -1, ""))
                .Add(LV_GridColumnHeader("Item Size", -1, ""))
                .Add(LV_GridColumnHeader("Item Color", -1, ""))
                .Add(LV_GridColumnHeader("Item Class", -1, ""))
                .Add(LV_GridColumnHeader("Item Desc", -1, ""))
                .Add(LV_GridColumnHeader("LUOM Qty", -1, ""))
                .Add(LV_GridColumnHeader("LV Line No", 0, ""))
                .Add(LV_GridColumnHeader("Open Qty", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        ' Serial
        With lvwTS_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("Serial No", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        ' Item Serial
        With lvwTIS_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("Item No", -1, ""))
                .Add(LV_GridColumnHeader("Serial No", -1, ""))
                .Add(LV_GridColumnHeader("LV Line No", 0, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With
    End Sub

#End Region

End Class
