' Lets a user pick a load summary and scan pallets onto it, showing the pallets already on that
' load. The header tab takes a load summary number, typed or chosen from a popup, then fills the
' driver, vehicle, date and status fields from m_LoadSummaryInfo. The pallet textbox on the
' details tab is only re-enabled when that status is not empty, CLOSED or LOADED. Each pallet
' scanned there is added with the client held in m_ClientInfo and the type in m_PalletType, and
' the list is rebuilt after a successful add. The popup button records its own name so that the
' Activated handler can collect the popup's result.
Imports System.ComponentModel
Imports WMS_RF3_ClassLibrary

Public Class frmDespatchSOPallet

#Region "Variables - Form Details"
    ''''''''''''''''''''''''''''''''''''''''''''''''
    ' TAB page indexes
    ''''''''''''''''''''''''''''''''''''''''''''''''
    Private Const TAB_HEADER As Integer = 0
    Private Const TAB_DETAILS As Integer = 1
    Private Const TAB_LAST As Integer = 1

    ''''''''''''''''''''''''''''''''''''''''''''''''
    ' Listview column indexes
    ''''''''''''''''''''''''''''''''''''''''''''''''
    ' TAB : DETAILS
    Private Const D_LV_SN As Integer = 0
    Private Const D_LV_SO_PALLET_NO As Integer = 1
    Private Const D_LV_CLIENT As Integer = 2

    ''''''''''''''''''''''''''''''''''''''''''''''''
    ' TextBox Validation
    ''''''''''''''''''''''''''''''''''''''''''''''''
    Private m_LastActiveControlName As String

    ''''''''''''''''''''''''''''''''''''''''''''''''
    ' Misc
    ''''''''''''''''''''''''''''''''''''''''''''''''
    Private m_CurrentTabControlPage As Integer = TAB_HEADER
    Private m_PreviousTabControlPage As Integer = TAB_HEADER

#End Region

#Region "Variables - Delcarations"
    ''' <summary>
    ''' Starts with an empty load summary number, which makes D_Refresh do nothing until a record
    ''' has been requested.
    ''' </summary>
    Private m_LoadSummaryInfo As New clsLoadSummaryInfo("")
    Private m_ClientInfo As New clsClientInfo
    ''' <summary>
    ''' The type the pallets scanned here go on the load as: SO_PALLET, or DESPATCH_PALLET on the despatch pallet screen.
    ''' </summary>
    Protected m_PalletType As String = "SO_PALLET"
#End Region

#Region "Interfaces - Form Events"
    ''' <summary>
    ''' The popup is shown from btnH_LoadSummaryRefNo_Click, and this form is activated again when
    ''' it closes. The stored control name tells this handler which popup the result belongs to.
    ''' </summary>
    Private Sub frmDespatchSOPallet_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        'This procedure is inserted in the 'Activated' event of most forms in the project, 
        'So that it reacts ... sort of ... like a 'Gotfocus' event .
        If Not m_LastActiveControlName = "" Then
            Select Case m_LastActiveControlName
                Case "btnD_Client"
                    m_LastActiveControlName = ""
                Case "btnH_LoadSummaryRefNo"
                    m_LastActiveControlName = ""
                    ' A selected result is written into the number textbox and fetched straight
                    ' away, as if Get had been pressed. If nothing was selected, the header is
                    ' left as it was.
                    If g_frmPopup.IsSelected Then
                        txtH_LoadSummaryNo.Text = g_frmPopup.SelectedResult
                        GetLoadSummaryRecord()
                    End If
            End Select

            ' reset for next time
            m_LastActiveControlName = ""
        Else
            ' Nothing to do
        End If
    End Sub

    Private Sub frmDespatchSOPallet_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        ' CloseForm is only called when the form's MinimizeBox is turned off.
        If Not Me.MinimizeBox Then modUI.CloseForm(Me)
    End Sub

    Private Sub frmDespatchSOPallet_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        modUI.ClosingForm(Me, e)
    End Sub

    Private Sub frmDespatchSOPallet_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        modUI.ShowWaitCursor()

        modUI.InitFormSize(Me)
        modUI.InitMainMenu1(Me.mainMenu1, Me.PanelA, Me.PanelB)

        txtH_LoadSummaryNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtH_VehicleNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtH_Driver.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        txtD_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtD_SOPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        InitListView()
        InitTabCaptions()

        MenuItem1.Text = ML_Text("Clear")
        MenuItem2.Text = ML_Text("Get")
        MenuItem1.Enabled = True
        MenuItem2.Enabled = True

        ' The same m_ClientInfo object is later updated by the client textbox's Enter handler and
        ' read when a pallet is added.
        modUI.Process_frm_Load_ClientValidation(txtD_Client, m_ClientInfo)

        If clsDebugInfo.DebugEnabled Then
        End If

        modUI.SetFocusTextbox(txtH_LoadSummaryNo, False)

        modUI.ML_InitCaptions(Me)
        modUI.HideWaitCursor()
    End Sub

    ''' <summary>
    ''' Clear acts on the current tab. The header tab clears every field except the load summary
    ''' number, because ClearAll is called without its flag. The details tab clears only the client.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem1.Click
        Dim iRetval As Integer

        Select Case TabControl1.SelectedIndex
            Case TAB_HEADER
                ClearAll()
                modUI.SetFocusTextbox(txtH_LoadSummaryNo, False)

            Case TAB_DETAILS
                txtD_Client.Text = ""
                modUI.SetFocusTextbox(txtD_Client, False)

        End Select
    End Sub

    ''' <summary>
    ''' Get only does something on the header tab.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem2.Click
        Dim iRetval As Integer

        Select Case TabControl1.SelectedIndex
            Case TAB_HEADER
                GetLoadSummaryRecord()
            Case TAB_DETAILS
                ' Nothing to do
        End Select
    End Sub
#End Region

#Region "Interfaces - Else"
    Private Sub GetLoadSummaryRecord()
        If txtH_LoadSummaryNo.Text = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Load Summary No must be specified.", Me.Text)
            modUI.SetFocusTextbox(txtH_LoadSummaryNo, False)
            Exit Sub
        End If

        modUI.ShowWaitCursor()
        ' The pallet textbox is disabled here and stays disabled on every error exit below. Only
        ' the final line of this method turns it back on.
        ClearAll()
        modUI.EnableTextbox(txtD_SOPalletNo, False)

        ' The other header values are read from the same object right after its number is
        ' assigned.
        m_LoadSummaryInfo.LoadSummaryNo = txtH_LoadSummaryNo.Text
        txtH_Driver.Text = m_LoadSummaryInfo.Driver
        txtH_VehicleNo.Text = m_LoadSummaryInfo.VehicleNo
        dtpH_DespatchDate.Value = m_LoadSummaryInfo.LoadDate
        txtH_Status.Text = m_LoadSummaryInfo.Status

        ' The list is refreshed before the status checks, so a closed or loaded summary still
        ' shows its pallets even though no more can be added.
        D_Refresh()
        modUI.HideWaitCursor()

        ' An empty status is treated as meaning the number matched no load summary.
        If m_LoadSummaryInfo.Status = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("No such Load Summary Reference No.", "Despatch")
            Exit Sub
        End If

        If m_LoadSummaryInfo.Status = "CLOSED" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Load Summary already closed. No transactions can be added to this load summary.", "Despatch")
            Exit Sub
        End If

        If m_LoadSummaryInfo.Status = "LOADED" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Load Summary already loaded. No transactions can be added to this load summary.", "Despatch")
            Exit Sub
        End If

        modUI.EnableTextbox(txtD_SOPalletNo, True)

    End Sub

    Private Sub InitListView()
        With lvwD_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("SO Pallet No", -1, ""))
                .Add(LV_GridColumnHeader("Client", -1, ""))
            End With
            .FullRowSelect = True : .View = View.Details
        End With
    End Sub

    Private Sub InitTabCaptions()
        ' The counter starts at -1, so the first page is counted as 0. With three pages, only the
        ' third has its caption cleared.
        Dim iTabCount As Integer = -1

        For Each iTab As TabPage In TabControl1.TabPages
            iTabCount = iTabCount + 1
            If iTabCount > 1 Then iTab.Text = "" 'Remove all captions except those of the first two TABs
        Next
    End Sub

    ''' <summary>
    ''' The despatch date, the client textbox and the scan total are not touched here.
    ''' </summary>
    Private Sub ClearAll(Optional ByVal AlsoClearLoadSummaryNoFlag As Boolean = False)
        If AlsoClearLoadSummaryNoFlag Then txtH_LoadSummaryNo.Text = ""
        txtH_Driver.Text = ""
        txtH_VehicleNo.Text = ""
        txtH_Status.Text = ""

        txtD_SOPalletNo.Text = ""
        lvwD_Listview.Items.Clear()
    End Sub

    Private Sub D_Refresh()
        Dim iRowCount As Integer
        Dim iListviewItem As ListViewItem
        Dim sVAL As String

        Dim oList As List(Of String)

        ' Nothing has been fetched yet, so the existing list and total are left alone.
        If m_LoadSummaryInfo.LoadSummaryNo = "" Then Exit Sub

        lvwD_Listview.Items.Clear()
        txtD_ScanCountTotal.Text = ""

        ' m_PalletType decides which of the two pallet lists is shown, and it is the same value
        ' passed to AddSOPallet.
        If m_PalletType = "DESPATCH_PALLET" Then
            oList = m_LoadSummaryInfo.GetDespatchPalletList()
        Else
            oList = m_LoadSummaryInfo.GetSOPalletList()
        End If

        iRowCount = 0

        If oList.Count > 0 Then
            With lvwD_Listview
                .SuspendLayout()
                .BeginUpdate()

                For Each sVAL In oList
                    iRowCount = iRowCount + 1

                    iListviewItem = New ListViewItem
                    iListviewItem.SubItems(D_LV_SN).Text = CStr(iRowCount)
                    iListviewItem.SubItems.Add(sVAL)

                    ' Each row is inserted at the top, so the last entry appears first. For the
                    ' list A, B, C, the rows read C (3), B (2), A (1) from top to bottom.
                    .Items.Insert(0, iListviewItem)
                Next

                .EndUpdate()
                .ResumeLayout()
            End With

            ' The total is set only when the list has entries. An empty list leaves the total
            ' blank, because it was cleared above.
            txtD_ScanCountTotal.Text = oList.Count.ToString
        End If
    End Sub

    Private Sub txtD_SOPalletNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtD_SOPalletNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim sSOPalletNo As String

            modUI_EscCode.ProcessText2(txtD_SOPalletNo)

            If txtD_SOPalletNo.Text = "" Then Exit Sub

            ' When GS1-128 processing is on, the scanned barcode is parsed and the textbox is
            ' rewritten before its text is read as the pallet number.
            If clsGS1_128.ProcessingEnabled Then
                clsGS1_128.Parse(txtD_SOPalletNo.Text)
                clsGS1_128.UpdateItemNoTextBox(txtD_SOPalletNo)
            End If
            sSOPalletNo = txtD_SOPalletNo.Text

            ' Only action mode 0 (add) is handled; any other selection leaves the scan
            ' unprocessed.
            If cboD_ActionMode.SelectedIndex = 0 Then 'Add item
                m_LoadSummaryInfo.AddSOPallet(m_ClientInfo.Client, sSOPalletNo, m_PalletType)
                ' A nonzero Retval plays the error sound and leaves the list unchanged. Zero
                ' rebuilds the list from the load summary.
                If Not m_LoadSummaryInfo.Retval = 0 Then modSound.Sound_Error() Else D_Refresh()
            End If
        End If
    End Sub

    Private Sub txtD_Client_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtD_Client.KeyUp
        ' Bold is switched off on every key release, not just on Enter.
        modUI.BoldOff(txtD_Client)

        If e.KeyCode = Keys.Enter Then
            modUI_EscCode.ProcessText2(txtD_Client)
            ' The shared handler receives the pallet textbox along with m_ClientInfo and this
            ' form.
            modUI.Process_txtClient_KeyUp_Event(txtD_Client, txtD_SOPalletNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub btnH_LoadSummaryRefNo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnH_LoadSummaryRefNo.Click
        ' The button's name is stored for the Activated handler to match once the popup closes.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupOpenLoadSummary(Me, txtH_LoadSummaryNo, g_UserProfile.Warehouse)
    End Sub

#End Region

End Class
