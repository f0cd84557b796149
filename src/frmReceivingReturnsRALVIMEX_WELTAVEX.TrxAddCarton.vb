' Receives returned cartons onto pallets from a tabbed handheld receiving form, with the tab
' handler guarding navigation and the add routine doing the scan work. Leaving the header tab
' loads the receipt once, and the check-in tab (5) can only be reached after pallet, item and
' grade are filled on the pallet tab (2). AddCartonToPallet checks the header and pallet fields,
' then the carton's serial count, carton size and remaining ASN quantity. It then records the
' carton through a stored-procedure wrapper, looks up a putaway location, prints a label and
' updates the on-screen history and pallet lists. The m_btabDetail_Dirty flag it sets is what
' makes the detail tab refresh the next time it is shown.
Imports System.Data.SqlClient
Imports NetworkPrintingHelper

Partial Public Class frmReceivingReturnsRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form


    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The receipt record is fetched only when moving off the header tab with client and
        ' receipt number entered and no status loaded yet, so returning to later tabs does not
        ' re-query an already loaded receipt.
        If CurrentTabControlPage = 0 And TabControl1.SelectedIndex > 0 Then
            If Not txtH_Client.Text = "" And Not txtH_ReceiptNo.Text = "" Then
                If txtH_Status.Text = "" Then
                    GetReceiptRecord()
                End If
            End If

        End If

        ' Setting SelectedIndex back to 2 below raises this event again, so the pallet-tab setup
        ' runs in that nested call, and this outer call then carries on using the new index.
        If TabControl1.SelectedIndex = 5 Then
            ' Check in screen
            If cboT_PalletNo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("To check in returned serials, a Pallet No must be specified.", Me.Text)
                TabControl1.SelectedIndex = 2
                cboT_PalletNo.Focus()
            ElseIf txtT_ItemNo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("To check in returned serials, an Item No must be specified.", Me.Text)
                TabControl1.SelectedIndex = 2
                SetFocusTextbox(txtT_ItemNo, False)
            ElseIf txtT_Grade.Text = "" Then
                Sound_Error()
                ErrorMsgBox("To check in returned serials, a Grade must be specified.", Me.Text)
                TabControl1.SelectedIndex = 2
                SetFocusTextbox(txtT_Grade, False)
            End If
        End If

        ' Each tab sets its own captions and enabled state on the two soft-key menu items, so any
        ' new tab needs its own case here or it will keep the previous tab's menu.
        Select Case TabControl1.SelectedIndex
            Case 0 ' Header screen
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
            Case 1 ' Detail screen
                If m_btabDetail_Dirty = True Then
                    If Not txtH_Client.Text = "" And Not txtH_ReceiptNo.Text = "" Then
                        ' The detail list is rebuilt only when a carton has been added since the
                        ' last refresh, which is signalled by m_btabDetail_Dirty.
                        D_Refresh()
                    End If
                End If
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False
            Case 2 ' Pallet
                MenuItem1.Text = ML_Text("Clear") ' "Clear"
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False
                ' Focus goes to the first empty field in scan order: pallet first, then item, then
                ' carton once both are known.
                If cboT_PalletNo.Text = "" Then
                    cboT_PalletNo.Focus()
                Else
                    If txtT_ItemNo.Text = "" Then
                        SetFocusTextbox(txtT_ItemNo, False)
                    Else
                        SetFocusTextbox(txtT_CartonNo, False)
                    End If
                End If
            Case 3 ' "Close pallet" screen
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False
            Case 4 ' "Update Pallet" screen
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False
                If cboU_PalletNo.Text = "" Then
                    cboU_PalletNo.Focus()
                Else
                    SetFocusTextbox(txtU_ItemNo, False)
                End If
            Case 5 ' Check in serials on pallet program
                MenuItem1.Text = ML_Text("Clear")   ' "Clear"
                MenuItem2.Text = ML_Text("Details")     ' "Details"
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
            Case 6 ' Scroll tab pages
                ' Tab 6 is never kept; the selection is sent back to the last real tab, which
                ' re-raises this event and restores that tab's menu.
                TabControl1.SelectedIndex = CurrentTabControlPage
        End Select
        ' Records the page just shown so that the next change can tell whether the user is leaving
        ' the header tab.
        CurrentTabControlPage = TabControl1.SelectedIndex
    End Sub

    Private Sub txtT_CartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_CartonNo.KeyUp
        ' An empty carton field on Enter is ignored, so a stray Enter does not trigger the
        ' validation error messages.
        If e.KeyCode = Keys.Enter Then
            If txtT_CartonNo.Text = "" Then
                Return
            End If
            AddCartonToPallet()
        End If
    End Sub

    Private Sub txtT_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtT_ItemNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            SetFocusTextbox(txtT_CartonNo, False)
        End If
    End Sub

    Private Sub btnT_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_Add.Click
        AddCartonToPallet()
    End Sub
    ''' <summary>
    ''' Checks are done in the order the fields appear on screen, and each failure beeps, shows a
    ''' message, moves focus to the faulty field and returns without changing any data.
    ''' </summary>
    Private Sub AddCartonToPallet()
        ' Add carton to pallet
        Dim intReturnValue As Integer
        Dim strPalletItemNo As String
        Dim strLocation As String
        Dim strPalletLocation As String
        Dim strPalletNo As String
        Dim blnSerialNoOK As Boolean
        Dim LV As ListViewItem

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            TabControl1.SelectedIndex = 0
            SetFocusTextbox(txtH_Client, False)
            Return
        End If
        If txtH_ReceiptNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Receipt No must be specified.", Me.Text)
            TabControl1.SelectedIndex = 0
            SetFocusTextbox(txtH_ReceiptNo, False)
            Return
        End If
        If cboT_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboT_PalletNo.Focus()
            Return
        End If

        ' New cartons are accepted only while the pallet is new, empty or not yet checked in;
        ' CurrentPalletStatus and CurrentPalletNo come from the current pallet selection, not from
        ' this method.
        If CurrentPalletStatus <> "BEFORE CHECK IN" And _
           CurrentPalletStatus <> "NO SUCH PALLET" And _
           CurrentPalletStatus <> "EMPTIED" Then
            Sound_Error()
            ErrorMsgBox("Pallet " & CurrentPalletNo & " status is " & CurrentPalletStatus & _
                        ". No new cartons can be added to this pallet.", Me.Text)
            cboT_PalletNo.Focus()
            Return
        End If

        If txtT_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtT_ItemNo, False)
            Return
        End If

        ' The product info object is reassigned only when the client or item actually differs, so
        ' scanning several cartons of the same item leaves it untouched.
        If m_ProductInfo.Client <> txtH_Client.Text Or m_ProductInfo.ItemNo <> txtT_ItemNo.Text Then
            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = txtT_ItemNo.Text
        End If

        ' A missing flag is treated the same as "N", so items with no serial definition are
        ' rejected.
        If m_ProductInfo.SerialNoFlag = "N" Or m_ProductInfo.SerialNoFlag = "" Then
            Sound_Error()
            ErrorMsgBox("Item No " & m_ProductInfo.ItemNo & " is not defined as a Serial No product.", Me.Text)
            SetFocusTextbox(txtT_ItemNo, False)
            Return
        End If

        If txtT_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            Return
        End If

        If txtT_Grade.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Grade must be specified.", Me.Text)
            SetFocusTextbox(txtT_Grade, False)
            Return
        End If

        ' A grade must be a key in the shared grade list; an unknown grade is cleared so the user
        ' has to rescan it.
        If Not clsGradeList.GradeList.ContainsKey(txtT_Grade.Text) Then
            Sound_Error()
            ErrorMsgBox(txtT_Grade.Text & " is an invalid grade.", Me.Text)
            txtT_Grade.Text = ""
            SetFocusTextbox(txtT_Grade, False)
            Return
        Else
            ' A grade that differs from m_T_PreviousGrade needs confirmation, and answering No
            ' puts the previous grade back; the previous grade is not updated here.
            If txtT_Grade.Text <> m_T_PreviousGrade Then
                Sound_Error()
                If Microsoft.VisualBasic.MsgBoxResult.No = _
                    YesNoMsgBox("Grade has been changed from " & vbNewLine & m_T_PreviousGrade & " to " & txtT_Grade.Text & "." & vbCrLf & vbCrLf & _
                    "Are you sure you want to set the grade to " & txtT_Grade.Text & "?", _
                    "Change Grade?", 1) Then
                    txtT_Grade.Text = m_T_PreviousGrade
                    SetFocusTextbox(txtT_Grade, False)
                    Return
                End If
            End If
        End If

        ' *** Check if CARTON has already been added
        ' Get pallet location of CartonNo
        strLocation = ""
        ' The outputs are blanked first so that an empty strPalletNo after the query reliably
        ' means the carton is on no pallet yet.
        strPalletLocation = ""
        strPalletNo = ""
        strPalletItemNo = ""
        intReturnValue = 0
        SP_RF3_QUERY_CARTON_LOCATION(txtH_Client.Text, _
                                     txtT_CartonNo.Text, _
                                     strLocation, _
                                     strPalletLocation, _
                                     strPalletNo)

        If strPalletNo = "" Then    ' Carton not on pallet
            Dim intCurrentQty As Integer
            Dim intExpectedQty As Integer
            Dim strItemUOM As String

            intCurrentQty = 0
            intExpectedQty = 0
            strItemUOM = ""

            ' Get qty on this carton
            intCurrentQty = SP_RF3_QUERY_CARTON_SERIAL_HISTORY_COUNT(txtH_Client.Text, txtT_CartonNo.Text)

            ' The serial count from the carton's history becomes the carton quantity that is
            ' shown, added to the received total and listed in the history.
            txtT_Qty.Text = CStr(intCurrentQty)

            If intCurrentQty = 0 Then
                Sound_Error()
                ErrorMsgBox("Carton has ZERO serials!", Me.Text)
                SetFocusTextbox(txtT_CartonNo, False)
                Return
            End If

            SP_RF3_GET_PRODUCT_UOM(txtH_Client.Text, _
                                      txtT_ItemNo.Text, _
                                      "CTN", _
                                      strItemUOM, _
                                      intExpectedQty)

            ' A quantity of zero from the CTN unit lookup means the item has no carton size, so
            ' the carton is rejected before anything is written.
            If intExpectedQty = 0 Then
                Sound_Error()
                ErrorMsgBox("Item " & txtT_ItemNo.Text & " does not have a valid 'CTN' uom definition!", Me.Text)
                SetFocusTextbox(txtT_CartonNo, False)
                Return
            End If

            Dim intNumToReceive As Integer
            ' Outstanding quantity is required minus received; for example 100 required and 80
            ' received leaves 20, so a 24-serial carton is refused as excess.
            intNumToReceive = CInt2(txtT_ASNQtyReq.Text) - CInt2(txtT_ASNQtyRcvd.Text)

            If intNumToReceive < intCurrentQty Then
                Sound_Error()
                ErrorMsgBox("Excess receipt qty error! Carton has " & CStr(intCurrentQty) & _
                             " serials but only " & CStr(intNumToReceive) & " are required!", _
                             Me.Text)
                SetFocusTextbox(txtT_CartonNo, False)
                Return
            End If

            ' Only a carton matching neither the standard CTN size nor the exact remainder
            ' triggers the warning; with 20 outstanding and a 24 CTN size, a 20-serial carton
            ' passes silently and an 18-serial one asks for confirmation.
            If intCurrentQty <> intExpectedQty And _
               intCurrentQty <> intNumToReceive Then

                Sound_Error()
                ErrorMsgBox("Warning! Carton " & txtT_CartonNo.Text & _
                            " has " & CStr(intCurrentQty) & _
                            " serials instead of " & CStr(intExpectedQty) & "!", _
                            Me.Text)
                ' Ask user if they want to continue using this carton.
                If YesNoMsgBox("Do you want to add Carton " & txtT_CartonNo.Text & " anyway?", _
                               Me.Text, 1) <> Microsoft.VisualBasic.MsgBoxResult.Yes Then
                    Return
                End If
            End If

            If txtT_Qty.Text = "" Then
                Sound_Error()
                ErrorMsgBox("There are no serials recorded with this carton.", Me.Text)
                Return
            End If

            ' Add carton to pallet record.
            intReturnValue = RF3_RECEIPT_ADD_RETURNED_CARTON_TO_PALLET()
            ' A negative result means the add was refused, and the fields are cleared only when
            ' the global clear-after-error setting is on.
            If intReturnValue < 0 Then
                If g_ClearTextboxAfterErrorTrx Then
                    T_ClearTextBoxes(False)
                End If
                Return
            End If

            ' The result is tested with the decimal masks 1, 10 and 100; a return of 11 sets
            ' serial-OK and ASN-complete but not PO-complete, and a return of 111 sets all three.
            blnSerialNoOK = IIf((intReturnValue And 1) = 1, True, False)
            m_bASNCompleted = IIf((intReturnValue And 10) = 10, True, False)
            m_bPOCompleted = IIf((intReturnValue And 100) = 100, True, False)

            ' A putaway location is looked up again when the serial check bit is clear or when no
            ' location has been shown yet; once a location is shown, later good cartons keep it.
            If blnSerialNoOK = False Or _
               txtT_Location.Text = "" Then     ' No location specified as yet
                strLocation = ""
                strPalletItemNo = ""
                strPalletLocation = ""
                intReturnValue = 0
                ' Get location
                txtT_Location.Text = ""
                If txtT_CartonNo.Text <> "" Then
                    SP_RF3_RECEIPT_GET_CARTON_PUTAWAY_LOCATION(txtH_Client.Text, _
                                                               txtH_ReceiptNo.Text, _
                                                               cboT_PalletNo.Text, _
                                                               txtT_CartonNo.Text, _
                                                               strPalletItemNo, _
                                                               strPalletLocation, _
                                                               strLocation)
                Else
                    ' Mid with start 1 returns the whole grade text, so the flag passed here is
                    ' True only when the grade is exactly "B".
                    SP_RF3_RECEIPT_GET_ITEM_PUTAWAY_LOCATION(txtH_Client.Text, _
                                                             txtT_ItemNo.Text, _
                                                             IIf(Mid(txtT_Grade.Text, 1) = "B", True, False), _
                                                             strPalletItemNo, _
                                                             strPalletLocation, _
                                                             strLocation)
                End If
                txtT_Location.Text = strPalletLocation
            End If

            ' Print carton labels
            If m_CartonLabelName <> "" Then
                ' Carton labels print only when a label name is configured, either straight to a
                ' Zebra printer through the network bridge or through the print queue with the
                ' configured label and mode.
                If g_ZebraNetbridgePrinting Then
                    SP_RF3_PRINT_ZEBRA_RECEIPT_CARTON(1, txtH_Client.Text, txtT_CartonNo.Text)
                Else
                    SP_RF_PRINT_QUEUE(1, _
                                    m_CartonLabelName, _
                                    txtH_Client.Text, _
                                    txtT_CartonNo.Text, _
                                    Nothing, _
                                    Nothing, _
                                    Nothing, _
                                    Nothing, _
                                    Nothing, _
                                    Nothing, _
                                    Nothing, _
                                    Nothing, _
                                    m_CartonLabelMode)
                End If
            End If

            ' Marks the detail tab stale so the tab handler calls D_Refresh the next time that tab
            ' is opened.
            m_btabDetail_Dirty = True

            ' Increment current pallet carton count
            CurrentPalletCartonCount = CurrentPalletCartonCount + 1
            txtT_PalletCartonCount.Text = CStr(CurrentPalletCartonCount)

            ' Add to listview
            LV = New ListViewItem()
            With LV
                ' The row number is the count before insertion plus one, and rows are inserted at
                ' the top, so the newest carton is shown first with the highest number.
                .Text = CStr(lvwTH_Listview.Items.Count + 1)
                ' Carton No
                .SubItems.Add(txtT_CartonNo.Text)
                ' Item No
                .SubItems.Add(txtT_ItemNo.Text)
                ' Qty
                .SubItems.Add(txtT_Qty.Text)
                ' UOM
                .SubItems.Add(UOM)
                ' Pallet No
                .SubItems.Add(cboT_PalletNo.Text)
                ' Save time
                .SubItems.Add(Now.ToShortTimeString)
            End With

            ' Insert new listviewitem into listview
            lvwTH_Listview.Items.Insert(0, LV)

            ' A pallet that has just received a carton becomes selectable on the update-pallet
            ' tab, with duplicates skipped.
            If Not cboU_PalletNo.Items.Contains(cboT_PalletNo.Text) Then
                cboU_PalletNo.Items.Add(cboT_PalletNo.Text)
            End If

            ' A pallet that is new to the pallet-tab list is put first and the open pallet list is
            ' reloaded; known pallets leave the list as it is.
            If Not cboT_PalletNo.Items.Contains(cboT_PalletNo.Text) Then
                cboT_PalletNo.Items.Insert(0, cboT_PalletNo.Text)
                ' Refresh T pallets list
                T_RefreshUnclosePallets()
            End If


            ' Prepare for next carton
            txtT_LastCartonNo.Text = txtT_CartonNo.Text
            ' The received total is increased by this carton's quantity before the quantity field
            ' is cleared, so the next carton's outstanding check sees the new total.
            txtT_ASNQtyRcvd.Text = CStr(CInt2(txtT_ASNQtyRcvd.Text) + CInt2(txtT_Qty.Text))
            txtT_CartonNo.Text = ""
            txtT_Qty.Text = ""
            SetFocusTextbox(txtT_CartonNo, False)


            ' The PO-complete message takes priority over the ASN-complete one, and either one
            ' only prompts the user to close the pallet, without closing it.
            If m_bASNCompleted = True Or m_bPOCompleted = True Then
                ' All ASN items received. 
                If m_bPOCompleted = True Then
                    Sound_OK()
                    InfoMsgBox("PO completed! Please Close Pallet.", Me.Text)
                Else
                    Sound_OK()
                    InfoMsgBox("ASN completed! Please Close Pallet.", Me.Text)
                End If
            End If
        Else
            ' carton already checked in. 
            Dim strAlertMessage As String
            strAlertMessage = ""

            ' A carton that is already on a pallet is never added again; the message says whether
            ' it is on this same pallet or gives the other pallet and its location.
            If strPalletNo = cboT_PalletNo.Text Then
                strAlertMessage = "Carton " & txtT_CartonNo.Text & _
                                 " has already been added to this pallet!"
            Else
                strAlertMessage = "Carton " & txtT_CartonNo.Text & _
                                 " has already been checked in on pallet " & strPalletNo & _
                                 " in location (" & strLocation & "," & strPalletLocation & ")."
            End If
            Sound_Error()
            ErrorMsgBox(strAlertMessage, Me.Text)
            SetFocusTextbox(txtT_CartonNo, False)
            Return
        End If
    End Sub

End Class
