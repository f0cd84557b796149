' Drives the header page, tab switching and soft-key menu of an ad hoc picking form. Header
' buttons fill client, customer, sales order and mobile location through popups, or ask a stored
' procedure for a new SO number. They then load the mobile pallet, whose number is built from
' client and SO. SwitchTabPage sets the captions and enabled state of the two menu items for each
' tab, runs pending page refreshes and tracks the current and previous tab indexes. The menu
' handlers use the selected tab to decide whether to clear or reload that page. EnableTrxFields
' enables only the inputs of the chosen transaction mode.
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3.modFunctions
Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modMain
Imports WMS_RF3.modMenuFunctions
Imports WMS_RF3.modSQL2K
Imports WMS_RF3.modSessions
Imports WMS_RF3.modSound
Imports WMS_RF3.modUI
Imports System.Data.SqlClient

Partial Public Class frmPickingAdhoc
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Switches the transaction inputs to the mode named by the sender radio button. It unchecks
    ''' the other mode buttons and enables only that mode's pick button and text boxes. Focus moves
    ''' only when the tab holding those fields is current. The cast throws if sender is not a
    ''' RadioButton, and an unmatched name changes nothing.
    ''' </summary>
    Private Sub EnableTrxFields(ByRef sender As Object)

        Select Case CType(sender, RadioButton).Name
            Case "rbT_Qty"
                'Item/Qty Based
                btnT_PickQty.Enabled = True
                btnT3_PickSerial.Enabled = False
                btnT3_PickSKU.Enabled = False
                rbT3_Serial.Checked = False
                rbT3_SKU.Checked = False
                txtT_ItemNo.Enabled = True
                txtT_Qty.Enabled = True
                txtT3_SerialNo.Enabled = False
                txtT3_SKUNo.Enabled = False
                ' On tab 3, focus goes to the item number when it is empty and otherwise to
                ' quantity, so a filled item leads straight to quantity entry.
                If m_CurrentTabControlPage = 3 Then
                    If txtT_ItemNo.Text = "" Then
                        SetFocusTextbox(txtT_ItemNo, False)
                    Else
                        SetFocusTextbox(txtT_Qty, False)
                    End If
                End If
            Case "rbT3_SKU"
                'SKU Based
                btnT_PickQty.Enabled = False
                btnT3_PickSerial.Enabled = False
                btnT3_PickSKU.Enabled = True
                rbT_Qty.Checked = False
                rbT3_Serial.Checked = False
                txtT_ItemNo.Enabled = False
                txtT_Qty.Enabled = False
                txtT3_SerialNo.Enabled = False
                txtT3_SKUNo.Enabled = True
                If m_CurrentTabControlPage = 5 Then
                    SetFocusTextbox(txtT3_SKUNo, False)
                End If
            ' Carton mode disables every pick button and text box handled here, so none of the
            ' item, quantity, serial or SKU inputs stay editable.
            Case "rbT2_Ctn"
                'Carton Based
                btnT_PickQty.Enabled = False
                btnT3_PickSerial.Enabled = False
                btnT3_PickSKU.Enabled = False
                rbT_Qty.Checked = False
                rbT3_SKU.Checked = False
                rbT3_Serial.Checked = False
                txtT_ItemNo.Enabled = False
                txtT_Qty.Enabled = False
                txtT3_SerialNo.Enabled = False
                txtT3_SKUNo.Enabled = False
                If m_CurrentTabControlPage = 4 Then
                End If
            Case "rbT3_Serial"
                'Serial No Based
                btnT_PickQty.Enabled = False
                btnT3_PickSerial.Enabled = True
                btnT3_PickSKU.Enabled = False
                rbT_Qty.Checked = False
                rbT3_SKU.Checked = False
                txtT_ItemNo.Enabled = False
                txtT_Qty.Enabled = False
                txtT3_SerialNo.Enabled = True
                txtT3_SKUNo.Enabled = False
                If m_CurrentTabControlPage = 5 Then
                    SetFocusTextbox(txtT3_SerialNo, False)
                End If
        End Select


    End Sub
    '*********************************************************************************************
    'Tabcontrol page routines
    '*********************************************************************************************
    Private Sub rbT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        rbT_Qty.CheckedChanged, rbT3_SKU.CheckedChanged, rbT3_Serial.CheckedChanged

    End Sub
    Private Sub btnH_NewDestPalletNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_NewDestPalletNo.Click

    End Sub
    ''' <summary>
    ''' Applies the entry settings for InTargetTabPage and makes it current. Passing False for
    ''' InSetSelectedIndexFlag runs only the menu and refresh code and leaves the previous-page
    ''' record alone. A negative target matches no Case, so the menu items keep their state.
    ''' </summary>
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer
        'Process Exit code for CurrentTabPage
        If InTargetTabPage > 5 Then
            TabControl1.SelectedIndex = m_PreviousTabControlPage
            m_CurrentTabControlPage = m_PreviousTabControlPage
            Exit Function
        End If
        'Process Entry code for CurrentTabPage
        Select Case InTargetTabPage
            Case 0
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
            Case 1
                MenuItem1.Text = ""
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
                ' The detail page reloads only while its flag is set. GetMobilePalletDetails
                ' clears the flag after it refreshes the list, which avoids a second reload on
                ' entry.
                If m_DetailPageRefreshRequired Then
                    RefreshDetailPage()
                End If
            Case 2
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
                If m_TrxLocPageRefreshRequired Then
                    RefreshTrxLocPage()
                End If
            Case 3
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False
                SetFocusTrxFields(InTargetTabPage)
            Case 4
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False
                SetFocusTrxFields(InTargetTabPage)
            Case 5
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False
                SetFocusTrxFields(InTargetTabPage)
        End Select
        ' The previous page must be recorded before SelectedIndex changes, or it would capture the
        ' new page instead of the one being left.
        If InSetSelectedIndexFlag Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If
        ' Read back from the control so the stored index matches what is shown, even when the
        ' selection was not set here.
        m_CurrentTabControlPage = TabControl1.SelectedIndex

    End Function
    ''' <summary>
    ''' RF3_PICK_GET_NEW_SO_NO returns no status, so both text boxes are checked again before
    ''' loading. The pallet load passes False, so a pallet with no picks raises no message after a
    ''' new SO is created.
    ''' </summary>
    Private Sub btnH_NewSONo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_NewSONo.Click
        Call RF3_PICK_GET_NEW_SO_NO()
        If (txtH_Customer.Text <> "") And (txtH_SONo.Text <> "") Then
            Call GetMobilePalletDetails(False)
        End If

    End Sub
    Private Sub CreateSODetails()
        Dim lcmd As Data.SqlClient.SqlCommand
        Dim lrst As Data.SqlClient.SqlDataReader = Nothing
        Dim lStatus As Integer
        Dim lMsg As String
        Dim lReturnValue As Integer

        lStatus = -888
        lMsg = "No records found."
        lReturnValue = -888
        lcmd = New System.Data.SqlClient.SqlCommand
        Call modSQL2K.TestConnection(lcmd)
        ShowWaitCursor()
        lcmd.CommandType = CommandType.StoredProcedure
        '@client,@operator,@sqlstatus OUTPUT, @sqlmsg OUTPUT, @so_no, @warehouse, @location
        lcmd.CommandText = "rf3_pick_create_adhoc_pick_so_details"
        lcmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        lcmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        lcmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.Int))
        lcmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        lcmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        lcmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        lcmd.Parameters.Add(New SqlParameter("@so_no", txtH_SONo.Text))
        lcmd.Parameters.Add(New SqlParameter("@warehouse", m_MobilePalletInfo.Warehouse))
        lcmd.Parameters.Add(New SqlParameter("@location", m_MobilePalletInfo.Location))
        ' For a ReturnValue parameter, ADO.NET matches by direction, so the missing @ prefix on
        ' this name does not matter.
        lcmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        lcmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        Try
            lcmd.ExecuteNonQuery()
            ' If the procedure leaves @sqlstatus null, CInt throws here and the Catch path reports
            ' status -999.
            lStatus = CInt(lcmd.Parameters("@sqlstatus").Value)
            lMsg = lcmd.Parameters("@sqlmsg").Value.ToString
            lReturnValue = CInt(lcmd.Parameters("RETURN_VALUE").Value)
        Catch ex As Exception
            lStatus = -999
            lMsg = "SQL Server error: " & ex.Message
            lReturnValue = lStatus
        End Try

        HideWaitCursor()
        ' Only negative statuses count as failure, so a status of 0 or 5 both show the updated
        ' message.
        If lStatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & lStatus.ToString & vbCrLf & vbCrLf & lMsg, Me.Text)

        Else
            Sound_OK()
            InfoMsgBox("Sales Details for " & txtH_SONo.Text & " updated.", Me.Text)
        End If

    End Sub
    Private Sub RF3_PICK_GET_NEW_SO_NO()
        Dim lcmd As Data.SqlClient.SqlCommand
        Dim lResult As String

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            Return
        End If
        If txtH_Customer.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Customer must be specified.", Me.Text)
            Return
        End If

        lcmd = New System.Data.SqlClient.SqlCommand
        lResult = ""
        Call modSQL2K.TestConnection(lcmd)
        ShowWaitCursor()
        lcmd.CommandType = CommandType.StoredProcedure
        '@client,@operator,@customer,@so_no OUTPUT
        lcmd.CommandText = "rf3_pick_get_new_so_no"
        lcmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        lcmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        lcmd.Parameters.Add(New SqlParameter("@customer", txtH_Customer.Text))
        lcmd.Parameters.Add(New SqlParameter("@so_no", SqlDbType.VarChar, 50))
        lcmd.Parameters("@so_no").Direction = ParameterDirection.Output
        Try
            lcmd.ExecuteNonQuery()
            txtH_SONo.Text = lcmd.Parameters("@so_no").Value.ToString
        Catch ex As Exception
            lResult = "SQL Server error: " & ex.Message
        End Try
        HideWaitCursor()
        If lResult <> "" Then
            Sound_Error()
            ErrorMsgBox(lResult, Me.Text)
        End If

    End Sub
    Private Sub btnH_Client_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Client.Click
        m_LastActiveControlName = CType(sender, Button).Name
        ' The button name is kept in m_LastActiveControlName before the popup opens. The same
        ' pattern is used by the other header lookup buttons.
        g_frmPopup.PopupClient(Me, txtH_Client, txtH_MobileLocation, g_UserProfile.UserID, "")

    End Sub
    Private Sub btnH_Customer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Customer.Click
        ' The customer, SO and mobile location lookups each validate the client against
        ' m_ClientInfo first and return silently when that fails.
        If Not Process_btn_Click_ClientInfoValidation(txtH_Client, m_ClientInfo, CType(Me, Form)) Then Exit Sub
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupCustomer(Me, txtH_Client, txtH_Customer, txtH_SONo, g_UserProfile.UserID)
    End Sub
    Private Sub btnH_SONo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_SONo.Click
        If Not Process_btn_Click_ClientInfoValidation(txtH_Client, m_ClientInfo, CType(Me, Form)) Then Exit Sub
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupOpenSOs(Me, txtH_SONo, txtH_Client.Text, txtH_Customer.Text, True, False)
    End Sub
    Private Sub btnH_MobileLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_MobileLocation.Click
        If Not Process_btn_Click_ClientInfoValidation(txtH_Client, m_ClientInfo, CType(Me, Form)) Then Exit Sub
        m_LastActiveControlName = CType(sender, Button).Name
        ' Only locations of zone type MOBILE in the user's profile warehouse are offered.
        g_frmPopup.PopupZonetypeLocations(Me, txtH_MobileLocation, "MOBILE", g_UserProfile.Warehouse)

    End Sub
    ''' <summary>
    ''' Performs the Clear action for the selected tab. Tab 1 does nothing, which matches the empty
    ''' caption SwitchTabPage gives it.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                ClearHeaderPage()
                SetFocusTextbox(txtH_MobileLocation, False)
            Case 1

            Case 2
                ClearTrxLocPage()
            Case 3
                ClearTrxPage()
            Case 4
                ClearUndoPage()
            ' Tab 5 also resets the serial and SKU counters and last-scanned labels, which the
            ' shared ClearTrxPage does not touch.
            Case 5
                ClearTrxPage()
                lblT3_SerialCount.Text = ""
                lblT3_LastSerialNo.Text = ""
                lblT3_SKUCount.Text = ""
                lblT3_LastSKUNo.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Performs the Get action for tabs 0 to 2. Tabs 3 and 4 clear the transaction fields instead,
    ''' although SwitchTabPage disables this item on those tabs.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                Call GetMobilePalletDetails(InShowEmptyPalletMsg:=True)
            Case 1
                RefreshDetailPage()
            Case 2
                ' The flag is set before the load so an explicit Get reports an empty source
                ' pallet.
                m_TrxLocPageShowEmptyPalletMessage = True
                Call GetSourcePalletDetails()
            Case 3, 4
                ClearTrxPage()
        End Select
    End Sub
    ''' <summary>
    ''' The client is left in place so another SO can be started for the same client. Both create
    ''' buttons stay disabled until GetMobilePalletDetails enables them again.
    ''' </summary>
    Private Sub ClearHeaderPage()
        txtH_MobileLocation.Text = ""
        txtH_MobileLocationStatus.Text = ""
        txtH_Customer.Text = ""
        txtH_SONo.Text = ""
        txtH_MobileLocationStatus.Text = ""
        btnH_CreateSOHeader.Enabled = False
        btnH_CreateSODetails.Enabled = False

    End Sub
    Private Sub ClearTrxLocPage()
        ' Two-step clear. The first press clears the pallet and keeps the location, and a second
        ' press with the pallet already empty also clears the location.
        If txtTL_SourcePalletNo.Text = "" Then
            txtTL_SourceLocation.Text = ""
        End If
        txtTL_SourcePalletNo.Text = ""
        m_SourcePalletNo = ""
        m_SourcePalletInfo.PalletNo = ""
        lvwTL_SourcePalletContents.Items.Clear()
        btnTL_PickItem.Enabled = False
        btnTL_PickPallet.Enabled = False

    End Sub
    ''' <summary>
    ''' Clears only the inputs of the checked mode. If no mode is checked, nothing is cleared.
    ''' </summary>
    Private Sub ClearTrxPage()
        If rbT_Qty.Checked Then
            ClearTrx1Page()
        ElseIf rbT3_SKU.Checked Then
            txtT3_SKUNo.Text = ""
        ElseIf rbT3_Serial.Checked Then
            txtT3_SerialNo.Text = ""
        End If
    End Sub
    Private Sub ClearTrx1Page()
        txtT_CartonNo.Text = ""
        txtT_ItemNo.Text = ""
        ' A quantity of 1 survives the clear, so text "1" stays while "2" or blank input is
        ' emptied.
        If DecimalValue(txtT_Qty.Text) <> 1 Then
            txtT_Qty.Text = ""
        End If
        txtT_Grade.Text = ""
        txtT_LotNo.Text = ""
        txtT_BatchNo.Text = ""
        txtT_ItemSize.Text = ""
        txtT_ItemColor.Text = ""
        txtT_ItemClass.Text = ""
        txtT_Ptr.Text = ""

    End Sub
    Private Sub ClearUndoPage()
        ' Two-step clear, like the source page. If every item field is already empty the
        ' destination location and pallet are cleared. Otherwise only the item fields are cleared
        ' and the destination stays.
        If (txtU_CartonNo.Text = "") And _
            (txtU_Qty.Text = "") And _
            (txtU_ItemNo.Text = "") And _
            (txtU_Grade.Text = "") And _
            (txtU_LotNo.Text = "") And _
            (txtU_BatchNo.Text = "") And _
            (txtU_ItemSize.Text = "") And _
            (txtU_ItemColor.Text = "") And _
            (txtU_ItemClass.Text = "") Then

            txtU_DestLocation.Text = ""
            txtU_DestPalletNo.Text = ""
        Else
            txtU_CartonNo.Text = ""
            txtU_Qty.Text = ""
            txtU_ItemNo.Text = ""
            txtU_Grade.Text = ""
            txtU_LotNo.Text = ""
            txtU_BatchNo.Text = ""
            txtU_ItemSize.Text = ""
            txtU_ItemColor.Text = ""
            txtU_ItemClass.Text = ""
        End If

    End Sub
    Private Sub btnH_Get_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_Get.Click
        Call GetMobilePalletDetails(InShowEmptyPalletMsg:=True)
    End Sub
    ''' <summary>
    ''' Checks client, an AVAIL mobile location status, customer and SO in that order, and focuses
    ''' the first failing field. It then checks whether the SO header exists, loads the mobile
    ''' pallet, fills the detail list and sets both create buttons. It returns True once the four
    ''' checks pass, including after a warehouse or location mismatch.
    ''' </summary>
    Private Function GetMobilePalletDetails(Optional ByVal InShowEmptyPalletMsg As Boolean = False) As Boolean
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Return False
        End If
        If txtH_MobileLocationStatus.Text <> "AVAIL" Then
            Sound_Error()
            ErrorMsgBox("A valid Mobile Location must be specified.", Me.Text)
            SetFocusTextbox(txtH_MobileLocation, False)
            Return False
        End If
        If txtH_Customer.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Customer must be specified.", Me.Text)
            SetFocusTextbox(txtH_Customer, False)
            Return False
        End If
        If txtH_SONo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("SO No must be specified.", Me.Text)
            SetFocusTextbox(txtH_SONo, False)
            Return False
        End If

        m_SOHeader.Client = txtH_Client.Text
        m_SOHeader.SONo = txtH_SONo.Text
        ' The Create SO Header button is offered only when m_SOHeader reports no existing SO for
        ' this client and number.
        If Not m_SOHeader.SOExists Then
            btnH_CreateSOHeader.Enabled = True
        Else
            btnH_CreateSOHeader.Enabled = False
        End If

        ' Mobile pallet numbers join client and SO with an asterisk, so client "ABC" with SO "123"
        ' gives "ABC*123".
        m_MobilePalletNo = txtH_Client.Text & "*" & txtH_SONo.Text

        ShowWaitCursor()
        'Get the Mobile Pallet Info
        'get the detail list to use in the counted list
        m_MobilePalletInfo.ListProcessingMode = 65535

        m_MobilePalletInfo.Client = txtH_Client.Text
        m_MobilePalletInfo.PalletNo = m_MobilePalletNo
        HideWaitCursor()

        ' An existing pallet must be in the same warehouse and location as the chosen mobile
        ' location. Each mismatch blanks the pallet number, and if both differ, two messages
        ' appear.
        If m_MobilePalletInfo.PalletExists Then
            If m_MobilePalletInfo.Warehouse <> m_MobileLocation.Warehouse Then
                Sound_Error()
                ErrorMsgBox("The Mobile pallet is already in warehouse " & _
                            m_MobilePalletInfo.Warehouse & _
                            " and cannot be transacted from warehouse " & _
                            m_MobileLocation.Warehouse & ".", Me.Text)
                m_MobilePalletNo = ""
                m_MobilePalletInfo.PalletNo = ""
            End If
            If m_MobilePalletInfo.Location <> m_MobileLocation.Location Then
                Sound_Error()
                ErrorMsgBox("The Mobile pallet is already in location " & _
                            m_MobilePalletInfo.Location & _
                            " and cannot be transacted from location " & _
                            m_MobileLocation.Location & ".", Me.Text)
                m_MobilePalletNo = ""
                m_MobilePalletInfo.PalletNo = ""
            End If
        End If

        RefreshDetailPageListview()
        ' Create SO Details is enabled only when the pallet holds standard items. The empty
        ' message appears only for explicit Get requests, which pass True.
        If m_MobilePalletInfo.StdItemListCount = 0 Then
            btnH_CreateSODetails.Enabled = False
            If InShowEmptyPalletMsg Then
                Sound_OK()
                InfoMsgBox("No items have been picked for SO " & txtH_SONo.Text & ".", Me.Text)
            End If
        Else
            btnH_CreateSODetails.Enabled = True
        End If
        m_DetailPageRefreshRequired = False
        GetMobilePalletDetails = True
    End Function
End Class
