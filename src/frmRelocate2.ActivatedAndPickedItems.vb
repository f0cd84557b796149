' When a lookup popup closes and the form is activated again, the Activated handler uses
' m_LastActiveControlName to find which lookup button opened the popup. It copies the popup's
' selection into the matching text box and runs that field's follow-up, such as a mobile-location
' check, updating m_SourceLocation or m_DestinationLocation, or loading pallet info, then puts the
' next field's control in g_FocusControl. GetMobilePalletInfo fills lvwPI_Listview with one row
' per standard item on the pallet named in m_MobilePalletNo. It reuses the single
' m_MobilePalletInfo object for this. The handler does nothing unless m_LastActiveControlName is
' non-empty, so the button name must be stored before the popup is shown.
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary.modTransaction
Imports WMS_RF3_ClassLibrary.clsData

Partial Public Class frmRelocate2
    Inherits System.Windows.Forms.Form

#Region "Relocation"

#Region "Events"

    ''' <summary>
    ''' Runs on every activation of the form, not only after a popup, so the empty-name check and
    ''' the final reset are what keep ordinary activations from reapplying an old popup result.
    ''' </summary>
    Private Sub frmRelocatePallet_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnH_MobileLocation"
                    m_LastActiveControlName = ""
                    ' A selection is applied only when the popup reports one and it differs from
                    ' the current text, so picking the same location again does not rerun
                    ' CheckMobileLocation.
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtSt_MobileLocation.Text Then
                            txtSt_MobileLocation.Text = g_frmPopup.SelectedResult
                            CheckMobileLocation()
                        End If
                    End If
                    ' Focus goes back to the mobile location box whether the popup was cancelled,
                    ' unchanged or applied.
                    g_FocusControl = txtSt_MobileLocation
                Case "btnSp_DestLocation"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtSp_DestLocation.Text Then
                            txtSp_DestLocation.Text = g_frmPopup.SelectedResult
                            'Check destination location
                            m_DestinationLocation.Warehouse = g_UserProfile.Warehouse
                            m_DestinationLocation.Location = txtSp_DestLocation.Text
                        End If
                    End If
                    g_FocusControl = txtSp_DestLocation

                ' The AP, ASK, AS and AC source-location cases follow one pattern and all write to
                ' the same m_SourceLocation. A new value moves focus on to that tab's pallet box.
                ' A cancelled or unchanged pick leaves focus on the location box.
                Case "btnAP_SourceLocation"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtAP_SourceLocation.Text Then
                            txtAP_SourceLocation.Text = g_frmPopup.SelectedResult
                            'Check source location
                            m_SourceLocation.Warehouse = g_UserProfile.Warehouse
                            m_SourceLocation.Location = txtAP_SourceLocation.Text
                            ' Receives the tab's own text box, which already holds the new value
                            ' at this point.
                            DuplicateSourceLocation(Me.txtAP_SourceLocation)

                            g_FocusControl = txtAP_SourcePalletNo
                        Else
                            g_FocusControl = txtAP_SourceLocation
                        End If
                    Else
                        g_FocusControl = txtAP_SourceLocation
                    End If
                Case "btnASK_SourceLocation"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtASK_SourceLocation.Text Then
                            txtASK_SourceLocation.Text = g_frmPopup.SelectedResult
                            'Check source location
                            m_SourceLocation.Warehouse = g_UserProfile.Warehouse
                            m_SourceLocation.Location = txtASK_SourceLocation.Text
                            DuplicateSourceLocation(Me.txtASK_SourceLocation)

                            g_FocusControl = txtASK_SourcePalletNo
                        Else
                            g_FocusControl = txtASK_SourceLocation
                        End If
                    Else
                        g_FocusControl = txtASK_SourceLocation
                    End If
                Case "btnAS_SourceLocation"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtAS_SourceLocation.Text Then
                            txtAS_SourceLocation.Text = g_frmPopup.SelectedResult
                            'Check source location
                            m_SourceLocation.Warehouse = g_UserProfile.Warehouse
                            m_SourceLocation.Location = txtAS_SourceLocation.Text
                            DuplicateSourceLocation(Me.txtAS_SourceLocation)

                            g_FocusControl = txtAS_SourcePalletNo
                        Else
                            g_FocusControl = txtAS_SourceLocation
                        End If
                    Else
                        g_FocusControl = txtAS_SourceLocation
                    End If
                Case "btnAC_SourceLocation"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtAC_SourceLocation.Text Then
                            txtAC_SourceLocation.Text = g_frmPopup.SelectedResult
                            'Check source location
                            m_SourceLocation.Warehouse = g_UserProfile.Warehouse
                            m_SourceLocation.Location = txtAC_SourceLocation.Text
                            DuplicateSourceLocation(Me.txtAC_SourceLocation)

                            g_FocusControl = txtAC_SourcePalletNo
                        Else
                            g_FocusControl = txtAC_SourceLocation
                        End If
                    Else
                        g_FocusControl = txtAC_SourceLocation
                    End If
                ' Unlike the location cases, the pallet cases do not clear m_LastActiveControlName
                ' here; the reset after the Select covers them. Only the AP tab loads pallet
                ' details on a new value. Both branches of the empty check below pick the same
                ' box, so focus always stays on the AP pallet field.
                Case "btnAP_SourcePalletNo"
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtAP_SourcePalletNo.Text Then
                            txtAP_SourcePalletNo.Text = g_frmPopup.SelectedResult
                            GetAPSourcePalletInfo()
                        End If
                    End If
                    If txtAP_SourcePalletNo.Text = "" Then
                        g_FocusControl = txtAP_SourcePalletNo
                    Else
                        g_FocusControl = txtAP_SourcePalletNo
                    End If

                ' The ASK, AS and AC pallet cases only copy the value. A non-empty pallet number
                ' moves focus to the next entry on that tab: SKU, serial or carton. An empty one
                ' keeps focus on the pallet box so a number can still be entered.
                Case "btnASK_SourcePalletNo"
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtASK_SourcePalletNo.Text Then
                            txtASK_SourcePalletNo.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    If txtASK_SourcePalletNo.Text = "" Then
                        g_FocusControl = txtASK_SourcePalletNo
                    Else
                        g_FocusControl = txtASK_SKUNo
                    End If

                Case "btnAS_SourcePalletNo"
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtAS_SourcePalletNo.Text Then
                            txtAS_SourcePalletNo.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    If txtAS_SourcePalletNo.Text = "" Then
                        g_FocusControl = txtAS_SourcePalletNo
                    Else
                        g_FocusControl = txtAS_SerialNo
                    End If

                Case "btnAC_SourcePalletNo"
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtAC_SourcePalletNo.Text Then
                            txtAC_SourcePalletNo.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    If txtAC_SourcePalletNo.Text = "" Then
                        g_FocusControl = txtAC_SourcePalletNo
                    Else
                        g_FocusControl = txtAC_CartonNo
                    End If

            End Select

            ' Clears the name for every case, including pallet cases and any name not listed, so
            ' the next activation without a popup skips the whole Select.
            m_LastActiveControlName = ""
        End If
    End Sub

#End Region

#Region "Procedures"
    ''' <summary>
    ''' Builds the pallet item list from m_MobilePalletNo; with an empty pallet number, only the
    ''' refresh flag below changes and the list is left as it was.
    ''' </summary>
    Private Sub GetMobilePalletInfo()
        Dim oListViewItem As ListViewItem
        Dim iIndex As Integer
        Dim iRowCount As Integer = 0
        Dim sUOM As String

        ' Reset first, on every call, even when no pallet number is set.
        m_RefreshFlag_TabPickedItems = False

        If m_MobilePalletNo = "" Then
        Else

            Call ShowWaitCursor()
            ' A different pallet reconfigures the shared info object: the mode flags are combined
            ' with Or into one value and Client is blanked before the new PalletNo is assigned.
            ' The same pallet instead calls Refresh on the object already pointing at it.
            If m_MobilePalletInfo.PalletNo <> m_MobilePalletNo Then
                m_MobilePalletInfo.ListProcessingMode = ProcessingMode.NoSOItemList Or ProcessingMode.NoSumOfItemList Or ProcessingMode.NofSOSerialNoOnlyList Or ProcessingMode.NoPalletOnlyList
                m_MobilePalletInfo.Client = ""

                m_MobilePalletInfo.PalletNo = m_MobilePalletNo
            Else
                m_MobilePalletInfo.Refresh()

            End If

            'Clear the listview
            lvwPI_Listview.Items.Clear()

            'Add items to the ListView control
            Dim nStockListCount As Integer = m_MobilePalletInfo.StdItemListCount

            ' A zero or negative count adds no rows.
            If nStockListCount <= 0 Then
                'do nothing
            Else

                For iIndex = 0 To nStockListCount - 1
                    oListViewItem = New ListViewItem
                    ' Row numbers start at 1 while iIndex starts at 0. With three items, indexes
                    ' 0, 1 and 2 show as rows 1, 2 and 3. The Integer is implicitly converted when
                    ' assigned to Text.
                    iRowCount = iRowCount + 1
                    With oListViewItem
                        ' The item's UOM is read once and used to format all three quantities; it
                        ' is also shown as its own column.
                        sUOM = m_MobilePalletInfo.Item(iIndex).UOM
                        .Text = iRowCount
                        ' Subitems are positional, so the order of these Add calls decides which
                        ' column each value appears in; inserting or removing one shifts every
                        ' later column.
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).RecNum.ToString)
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).ItemNo)
                        ' The available, booked and received quantities are converted with CDec
                        ' before UOM-specific formatting.
                        .SubItems.Add(clsUOM.FormatQty(sUOM, CDec(m_MobilePalletInfo.Item(iIndex).QtyAvail))) 'AvailQty 
                        .SubItems.Add(clsUOM.FormatQty(sUOM, CDec(m_MobilePalletInfo.Item(iIndex).QtyBooked))) 'BookedQty
                        .SubItems.Add(clsUOM.FormatQty(sUOM, CDec(m_MobilePalletInfo.Item(iIndex).QtyRcvd))) 'StockQty 
                        .SubItems.Add(sUOM)
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).Grade) 'Grade
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).LotNo) 'Lot No
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).BatchNo) 'Batch No
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).CustomLotNo) 'Custom
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).ItemSize) 'size
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).ItemColor) 'color
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).ItemClass) 'class
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).Supplier) 'Supplier
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).Owner) 'Owner
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).CountryOrigin) 'CountryOrigin
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).PPQPacking) 'PPQPacking
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).PPQQty) 'PPQQty
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).UDF1) 'UDF1
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).UDF2) 'UDF2
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).UDF3) 'UDF3
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).UDF4) 'UDF4
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).UDF5) 'UDF5
                        ' Expiry and manufacturing dates are rendered through TextDate using the
                        ' date format from the user's profile.
                        .SubItems.Add(TextDate(m_MobilePalletInfo.Item(iIndex).ExpiryDate, g_UserProfile.DateFormat)) 'ExpiryDate
                        .SubItems.Add(TextDate(m_MobilePalletInfo.Item(iIndex).MfgDate, g_UserProfile.DateFormat)) 'MfgDate
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).ItemDescription)
                        .SubItems.Add(m_MobilePalletInfo.Item(iIndex).Client)
                    End With
                    lvwPI_Listview.Items.Add(oListViewItem)

                Next iIndex
            End If
            ' Reached only on the non-empty pallet path, pairing with the ShowWaitCursor call at
            ' the start of that branch.
            Call HideWaitCursor()
        End If
    End Sub

#End Region

#End Region
End Class
