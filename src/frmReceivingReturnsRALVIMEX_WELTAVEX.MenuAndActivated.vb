' Handles the menu commands, page clearing, popup results and list view setup for a receiving form
' with tabbed pages. MenuItem1 clears whichever tab is selected, while MenuItem2 loads data for
' the Header or Cartons tab. When the form is reactivated, the Activated handler reads
' m_LastActiveControlName to learn which control opened a popup. It copies the g_frmPopup
' selection into that control's fields and puts the control to focus next in g_FocusControl. The
' Clear routines share pallet state (CurrentPalletNo, CurrentPalletCartonCount,
' CurrentPalletStatus) and keep or drop it depending on which fields are still filled.
Imports System.Data.SqlServerCe
Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modMain
Imports WMS_RF3.modSQLCE
Imports WMS_RF3.modUI

Partial Public Class frmReceivingReturnsRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls declared in this part of the class; the S_-prefixed ones belong to the Cartons tab
    ''' (index 5) that both menu handlers act on.
    ''' </summary>
    Friend WithEvents txtU_PalletStatus As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label34 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_ReceiptType As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label35 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblT_UnclosePallets As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnS_CartonDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnS_NewCartonNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents cboS_SerialNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents lblOrigPltNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label36 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label37 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnS_Remove As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_SerialCount As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnS_Add As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnS_AddCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents txtS_ItemNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label38 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label39 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS_SerialStatus As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label40 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnT_Serials As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel

#Region " Windows Menu Event Handlers "

    ''' <summary>
    ''' Acts as a per-tab reset, keyed on the selected tab index, and afterwards focuses the main
    ''' entry control of that tab.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Select Case TabControl1.SelectedIndex
            Case 0 'Header Page
                ClearAll()
                SetFocusTextbox(txtH_ReceiptNo, False)
            ' The Detail tab has nothing to clear here, so the menu item does nothing on it.
            Case 1 'Detail Page
            Case 2 'Transaction Page
                ClearTrxPage()
                cboT_PalletNo.Focus()
            Case 3 'Transaction History Page
                Sound_Attention()
                ' The history list and fields are wiped only when the user answers Yes.
                If YesNoMsgBox("Are you sure you want to clear the transaction history?", "Confirm", 1) = MsgBoxResult.Yes Then
                    lvwTH_Listview.Items.Clear()
                    ClearTrxHistoryPage()
                End If
            Case 4 'Undo Page
                ClearUndoPage()
                cboU_PalletNo.Focus()
            Case 5 'Cartons Page
                ' Only the serial, item and item description are reset; carton number and serial
                ' count keep their values.
                cboS_SerialNo.Text = ""
                txtS_ItemNo.Text = ""
                txtS_ItemDescription.Text = ""

        End Select
    End Sub
    ''' <summary>
    ''' Tabs other than Header (0) and Cartons (5) ignore this menu item.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Select Case TabControl1.SelectedIndex
            Case 0 'Header Page
                GetReceiptRecord()
            Case 5 'Cartons Page
                GetCartonSerials()
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' The item boxes are emptied before ClearTrxPage and ClearUndoPage run, so those routines see
    ''' no item and also drop the pallet text and pallet state. Clearing the combo item lists
    ''' removes the pallet choices as well.
    ''' </summary>
    Private Sub ClearAll()
        ClearHeaderPage()
        ClearDetailPage()
        lvwD_Listview.Items.Clear()
        cboT_PalletNo.Items.Clear()
        lblT_UnclosePallets.Text = ""
        txtT_ItemNo.Text = ""
        ' Tag_Validating is reset together with Text, matching how the serial-carton path sets
        ' both to the same item number.
        txtT_ItemNo.Tag_Validating = ""
        ClearTrxPage()
        cboU_PalletNo.Items.Clear()
        txtU_ItemNo.Text = ""
        ClearUndoPage()
    End Sub
    Private Sub ClearHeaderPage()
        txtH_ReceiptNo.Text = ""
        txtH_PONo.Text = ""
        txtH_DocRefNo.Text = ""
        txtH_Status.Text = ""
        txtH_Supplier.Text = ""
        txtH_ReceiptType.Text = ""
    End Sub
    Private Sub ClearDetailPage()
        txtD_ItemNo.Text = ""
        txtD_ItemDescription.Text = ""
        txtD_BatchNo.Text = ""
        txtD_QtyReq.Text = ""
        txtD_QtyRcvd.Text = ""
        txtD_QtyBal.Text = ""
        lblD_UOM.Text = ""
    End Sub
    ''' <summary>
    ''' Keeps the current pallet while an item is still entered. For example, with pallet P1 and
    ''' item X, the pallet text and pallet counts survive. With pallet P1 and no item, the pallet
    ''' text is cleared, then the location, carton counts and all CurrentPallet* state are reset to
    ''' empty or 0.
    ''' </summary>
    Private Sub ClearTrxPage()
        ' The location is cleared early only when no pallet is typed, so a typed pallet keeps its
        ' location.
        If cboT_PalletNo.Text = "" And (txtT_Location.Text <> "") Then txtT_Location.Text = ""
        If txtT_ItemNo.Text = "" Then cboT_PalletNo.Text = ""
        T_ClearTextBoxes(True)
        ' Shared pallet state is reset only once no pallet remains selected, so the next carton
        ' cannot be added against a pallet the screen no longer shows.
        If cboT_PalletNo.Text = "" Then
            txtT_PalletCartonCount.Text = ""
            txtT_LastCartonNo.Text = ""
            txtT_Location.Text = ""
            CurrentPalletNo = ""
            CurrentPalletCartonCount = 0
            CurrentPalletStatus = ""
        End If
    End Sub
    ''' <summary>
    ''' Clears both the detail boxes and the history list.
    ''' </summary>
    Private Sub ClearTrxHistoryPage()
        txtTH_CartonNo.Text = ""
        txtTH_ItemNo.Text = ""
        txtTH_Qty.Text = ""
        txtTH_BatchNo.Text = ""
        txtTH_PalletNo.Text = ""
        lvwTH_Listview.Items.Clear()
    End Sub
    ''' <summary>
    ''' Works in two presses like ClearTrxPage. With pallet P1 and item X, the first press clears
    ''' the item fields but keeps P1. The second press, with the item now empty, clears the pallet
    ''' text and the last carton number.
    ''' </summary>
    Private Sub ClearUndoPage()
        If txtU_ItemNo.Text = "" Then cboU_PalletNo.Text = ""
        txtU_ItemNo.Text = ""
        txtU_BatchNo.Text = ""
        txtU_CartonNo.Text = ""
        txtU_Qty.Text = ""
        If cboU_PalletNo.Text = "" Then
            txtU_LastCartonNo.Text = ""
        End If
    End Sub

#Region " Window Event Handlers "

    ''' <summary>
    ''' Runs on every activation but acts only when a control name was recorded. Each case clears
    ''' the name at its start so a later activation does not apply the same popup result twice.
    ''' Focus is requested through g_FocusControl rather than set here.
    ''' </summary>
    Private Sub frmReceivingCarton_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If m_LastActiveControlName = "" Then Exit Sub

        Select Case m_LastActiveControlName
            ' A new client clears the header and detail pages before the client is stored and
            ' remembered. Picking the same client again changes nothing and sets no focus.
            Case "btnH_Client"
                'This code handles the popup result from form_activated()
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected = True Then
                    If g_frmPopup.SelectedResult <> txtH_Client.Text Then
                        ClearHeaderPage()
                        ClearDetailPage()
                        txtH_Client.Text = g_frmPopup.SelectedResult 'Global var
                        RememberClient(txtH_Client.Text)
                        g_FocusControl = txtH_Client
                    End If
                Else
                    'No client selected
                    g_FocusControl = txtH_Client
                End If
            ' The popup returns receipt, PO and document reference in SelectedResult,
            ' SelectedResult2 and SelectedResult3. The receipt is loaded only when its number is
            ' not empty.
            Case "btnH_ReceiptNo"
                'This code handles the popup result from form_activated()
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected = True Then
                    If g_frmPopup.SelectedResult <> txtH_ReceiptNo.Text Then
                        ClearHeaderPage()
                        ClearDetailPage()
                        txtH_ReceiptNo.Text = g_frmPopup.SelectedResult 'Global var
                        txtH_PONo.Text = g_frmPopup.SelectedResult2 'Global var
                        txtH_DocRefNo.Text = g_frmPopup.SelectedResult3 'Global var
                        If txtH_ReceiptNo.Text <> "" Then GetReceiptRecord()
                    End If
                    ' Focus moves on to the PO box once a receipt number is present; otherwise it
                    ' stays on the receipt box.
                    If txtH_ReceiptNo.Text <> "" Then
                        g_FocusControl = txtH_PONo
                    Else
                        g_FocusControl = txtH_ReceiptNo
                    End If
                Else
                    'No receipt selected
                    g_FocusControl = txtH_ReceiptNo
                End If
            ' The selection is compared with the receipt number, not the PO, so choosing a PO of
            ' the already loaded receipt leaves the fields as they are. Focus returns to the PO
            ' box in every branch.
            Case "btnH_PONo"
                'This code handles the popup result from form_activated()
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected = True Then
                    If g_frmPopup.SelectedResult <> txtH_ReceiptNo.Text Then
                        ClearHeaderPage()
                        ClearDetailPage()
                        txtH_ReceiptNo.Text = g_frmPopup.SelectedResult 'Global var
                        txtH_PONo.Text = g_frmPopup.SelectedResult2 'Global var
                        txtH_DocRefNo.Text = g_frmPopup.SelectedResult3 'Global var
                        If txtH_ReceiptNo.Text <> "" Then GetReceiptRecord()
                    End If
                    g_FocusControl = txtH_PONo
                Else
                    'No receipt selected
                    g_FocusControl = txtH_PONo
                End If

            ' Focus always returns to the grade box, whether or not a grade was chosen.
            Case "btnT_Grade"
                'This code handles the popup result from form_activated()
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected = True Then
                    If g_frmPopup.SelectedResult <> txtT_Grade.Text Then
                        txtT_Grade.Text = g_frmPopup.SelectedResult 'Global var
                    End If
                End If
                g_FocusControl = txtT_Grade
            Case "btnT_PopupPickface"
                'This code handles the popup result from form_activated()
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected = True Then
                    ' SelectedResult2 carries the location's warehouse. A location from another
                    ' warehouse is refused with an error, and the location box keeps its old
                    ' value.
                    If g_frmPopup.SelectedResult2 <> g_UserProfile.Warehouse Then
                        'Selected user warehouse is different to the login status warehouse - Do nothing
                        'as user can only receive to the current warehouse.
                        Sound_Error()
                        ErrorMsgBox("Locations in " & g_frmPopup.SelectedResult2 & " warehouse cannot be selected." & _
                            vbNewLine & vbNewLine & _
                            "Please choose a location in " & g_UserProfile.Warehouse & ".", Me.Text)
                    Else
                        txtT_Location.Text = g_frmPopup.SelectedResult
                    End If
                End If
                g_FocusControl = txtT_Location
            ' No popup result is read here; focus goes to the item box if it is empty, otherwise
            ' to the carton box.
            Case "btnT_ViewPallet"
                'This code handles the popup result from form_activated()
                m_LastActiveControlName = ""
                If txtT_ItemNo.Text = "" Then
                    g_FocusControl = txtT_ItemNo
                Else
                    g_FocusControl = txtT_CartonNo
                End If

            ' Reselecting the same serial leaves the text as it is and sets no focus.
            Case "btnS_CartonDetails"
                'This code handles the popup result from form_activated()
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected = True Then
                    If g_frmPopup.SelectedResult <> cboS_SerialNo.Text Then
                        cboS_SerialNo.Text = g_frmPopup.SelectedResult 'Global var
                        g_FocusControl = cboS_SerialNo
                    End If
                Else
                    'No serial selected
                    g_FocusControl = cboS_SerialNo
                End If
            ' Acts only while the Transaction tab (page 2) is current. Item and carton numbers
            ' saved in the user config are replayed: the item is set and its quantity shown before
            ' the carton is added to the pallet.
            Case "TabControl1_SERIALS"
                m_LastActiveControlName = ""
                If CurrentTabControlPage = 2 Then
                    Dim strItemNo, strCartonNo As String
                    strItemNo = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "frmMiscRecordSerialCarton_ITEM_NO")
                    strCartonNo = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "frmMiscRecordSerialCarton_CARTON_NO")
                    ' Both saved values must be present; if either is empty, nothing is added.
                    If strItemNo <> "" And strCartonNo <> "" Then
                        txtT_ItemNo.Text = strItemNo
                        txtT_ItemNo.Tag_Validating = strItemNo
                        T_DisplayItemQty(True)
                        txtT_CartonNo.Text = strCartonNo
                        AddCartonToPallet()
                    End If

                    ' Both config keys are emptied even when nothing was added, so a later
                    ' activation cannot add the same carton again.
                    CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_CARTON_NO", "")
                    CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_ITEM_NO", "")
                End If
        End Select
        ' Also clears names that matched no case above.
        m_LastActiveControlName = ""
    End Sub

#End Region

    ''' <summary>
    ''' Builds the columns for the detail list and the history list. Existing columns are cleared
    ''' first, so a repeated call does not duplicate them. Code that fills these lists depends on
    ''' the column order here for sub-item positions.
    ''' </summary>
    Private Sub InitListView()
        'initialise listview
        With lvwD_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Item No", 10, ""))
                .Add(LV_GridColumnHeader("Req", 7, ""))
                .Add(LV_GridColumnHeader("Rcvd", 7, ""))
                .Add(LV_GridColumnHeader("Bal", 7, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Grade", -1, ""))
                .Add(LV_GridColumnHeader("Lot No", 0, ""))
                .Add(LV_GridColumnHeader("Batch No", 0, ""))
                .Add(LV_GridColumnHeader("Item Desc", -1, ""))
            End With
            ' Full-row selection in Details view shows each record as one selectable grid row.
            .FullRowSelect = True
            .View = View.Details
        End With
        With lvwTH_Listview
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Carton No", 13, ""))
                .Add(LV_GridColumnHeader("Item No", 10, ""))
                .Add(LV_GridColumnHeader("Qty", 7, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Pallet No", -1, ""))
                .Add(LV_GridColumnHeader("Time", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
        End With
    End Sub

End Class
