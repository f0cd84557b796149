' Loads a receipt into the receiving form and decides whether receiving may go ahead on it.
' GetReceiptRecord copies the header values into the header and shipment controls, sets the
' ASN-dependent display, and disables the action buttons before running its checks. It turns the
' buttons back on only when no check stops it. The second region fills the three pallet combo
' boxes from rf3_receipt_get_receipt_pallet and asks the server for a new receipt number after
' checking the client and receipt type. A PO button opens a popup of open POs for the client.
Imports System.Data.SqlClient
Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modRF
Imports WMS_RF3.modUI
Imports System.Data.SqlServerCe
Imports System.Drawing

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

    '==================================================================================================== 09 Jul 2018

#Region " Header - Load "
    ''' <summary>
    ''' Client and receipt number are assigned to m_ReceiptHeader before any other header property
    ''' is read into the controls. The header is therefore always shown, even when a later check
    ''' refuses receiving.
    ''' </summary>
    Private Sub GetReceiptRecord()
        Dim mTempStr As String
        Dim mIndex As Integer

        ' Both key fields are required. Each failure beeps, shows a message and puts focus back on
        ' the empty box before anything on the form is cleared.
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If
        If txtH_ReceiptNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Receipt No must be specified.", Me.Text)
            SetFocusTextbox(txtH_ReceiptNo, False)
            Exit Sub
        End If

        ' Both blank-key exits happen before the wait cursor is shown. Every check after
        ' HideWaitCursor below shows its message with the normal cursor.
        ShowWaitCursor()
        ClearAttr1Page()
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()
        ClearTrxQtyPage(False)
        txtTQ_UOM.Text = ""

        '=============================
        ' Fresh veriables
        '=============================
        m_ReceiptHeader.Client = Me.txtH_Client.Text
        m_ReceiptHeader.ReceiptNo = Me.txtH_ReceiptNo.Text
        Me.txtH_DocRefNo.Text = m_ReceiptHeader.DocRefNo
        Me.txtH_PONo.Text = m_ReceiptHeader.PONo
        Me.txtH_Status.Text = m_ReceiptHeader.Status
        Me.txtH_Supplier.Text = m_ReceiptHeader.Supplier

        Me.txtS1_ShipmentNo.Text = m_ReceiptHeader.ShipmentNo
        Me.txtS1_ETADate.DateValue = m_ReceiptHeader.ETADate
        Me.txtS1_ShippingMode.Text = m_ReceiptHeader.ShippingMode

        Me.txtS1_Carrier.Text = m_ReceiptHeader.Carrier
        Me.txtS1_Trucker.Text = m_ReceiptHeader.Trucker
        Me.txtS1_VehicleNo.Text = m_ReceiptHeader.VehicleNo
        Me.txtS1_VesselNo.Text = m_ReceiptHeader.VesselNo
        Me.txtS1_ContainerNo.Text = m_ReceiptHeader.ContainerNo
        Me.txtS1_Supplier.Text = m_ReceiptHeader.Supplier

        Me.txtS2_AWBNo.Text = m_ReceiptHeader.AWBNo
        Me.txtS2_HAWBNo.Text = m_ReceiptHeader.HAWBNo
        Me.txtS2_BOLNo.Text = m_ReceiptHeader.BOLNo
        Me.txtS2_RcWarehouse.Text = m_ReceiptHeader.Warehouse
        Me.txtS2_RcCheckinStation.Text = m_ReceiptHeader.ReceiptStation

        ' An existing receipt's type is added to the combo list if it is missing, so that the
        ' selection can show it. For example, if a type is not in the list, IndexOf returns -1,
        ' the type is appended, and the second IndexOf returns its new last position. For a
        ' receipt that does not exist, the first item is picked only if nothing is selected.
        If m_ReceiptHeader.ReceiptExists = True Then
            If m_ReceiptHeader.ReceiptType <> "" Then
                mIndex = Me.cboH_ReceiptType.Items.IndexOf(m_ReceiptHeader.ReceiptType)
                If mIndex < 0 Then
                    Me.cboH_ReceiptType.Items.Add(m_ReceiptHeader.ReceiptType)
                    mIndex = Me.cboH_ReceiptType.Items.IndexOf(m_ReceiptHeader.ReceiptType)
                End If
                Me.cboH_ReceiptType.SelectedIndex = mIndex
            End If
        Else
            If cboH_ReceiptType.SelectedIndex < 0 Then cboH_ReceiptType.SelectedIndex = 0
        End If

        ' An existing receipt shows its stored date. Otherwise today's date is used.
        If m_ReceiptHeader.ReceiptExists Then
            Me.dtpH_ExpReceiptDate.Value = m_ReceiptHeader.ReceiptDate
        Else
            Me.dtpH_ExpReceiptDate.Value = Today
        End If
        Me.txtH_Remark.Text = m_ReceiptHeader.Remarks

        If m_ReceiptHeader.ASNFlag = "Y" Then
            mTempStr = ""
            If m_ClientInfo.ReceiptAllowExcessReceiptFlag = "Y" Then mTempStr &= "Q"
            If m_ClientInfo.ReceiptAllowUnlistedItemFlag = "Y" Then mTempStr &= "I"
            If mTempStr <> "" Then mTempStr = "(+" & mTempStr & ")"
            Me.lblH_ASN.Text = "ASN" & mTempStr
            BoldOn(lblH_ASN)
            Me.cboD_ItemDisplayMode.SelectedIndex = 0
            chkA3_KeepValues.Checked = False
            chkA3a_KeepValues.Checked = False
            m_ASNLineNo_Matched = -2
        Else
            Me.lblH_ASN.Text = "No ASN"
            BoldOff(lblH_ASN)
            Me.cboD_ItemDisplayMode.SelectedIndex = 1
            chkA3_KeepValues.Checked = True
            chkA3a_KeepValues.Checked = True
            m_ASNLineNo_Matched = -1
        End If

        ' The buttons are disabled first so that any failed check below leaves them disabled.
        btnH_SaveReceipt.Enabled = False
        btnTQ_Add.Enabled = False
        btnTSK_StartScan.Enabled = False
        btnTS_StartScan.Enabled = False
        btnTHB_Add.Enabled = False

        HideWaitCursor()

        ' The stocktake check runs before the existence check. A client under stocktake is refused
        ' whether or not the receipt exists.
        If m_ClientInfo.StkcountStocktakeFlag = "Y" Then
            Sound_Error()
            ErrorMsgBox(m_ClientInfo.Client & " is currently doing a STOCKTAKE evercise. No receiving is allowed.", Me.Text)
            Exit Sub
        End If

        If m_ReceiptHeader.ReceiptExists = False Then
            Sound_Error()
            ErrorMsgBox("No such Receipt.", "Receiving")
            Exit Sub
        End If

        ' Only the exact statuses CLOSED, CANCELLED and ASN ENTRY are refused here. Any other
        ' status passes on to the warehouse check.
        If m_ReceiptHeader.Status = "CLOSED" Then
            Sound_Error()
            ErrorMsgBox("Receipt already closed. No transactions can be added to this receipt.", "Receiving")
            Exit Sub
        End If

        If m_ReceiptHeader.Status = "CANCELLED" Then
            Sound_Error()
            ErrorMsgBox("Receipt already cancelled. No transactions allowed for this receipt.", "Receiving")
            Exit Sub
        End If

        If m_ReceiptHeader.Status = "ASN ENTRY" Then
            Sound_Error()
            ErrorMsgBox("Warning: Receipt is in ASN ENTRY status and is not ready for receiving. It must be updated to DATA ENTRY status first!", Me.Text)
            Exit Sub
        End If

        ' A receipt with a blank warehouse skips this check. Otherwise it must match the warehouse
        ' in the user's profile.
        If m_ReceiptHeader.Warehouse <> "" And m_ReceiptHeader.Warehouse <> g_UserProfile.Warehouse Then
            Sound_Error()
            ErrorMsgBox("WRONG WAREHOUSE! Receipt is assigned with " & m_ReceiptHeader.Warehouse & " warehouse, but you are currently operating in the " & g_UserProfile.Warehouse & " warehouse!", Me.Text)
            Exit Sub
        End If

        ' The fresh-goods rule applies only when the blind-receipt flag is exactly "N". In that
        ' case a fresh receipt must be an ASN receipt.
        If m_ClientInfo.ReceiptAllowBlindReceiptFlag = "N" Then
            If m_ReceiptHeader.FreshFlag Then
                If m_ReceiptHeader.ASNFlag <> "Y" Then
                    Sound_Error()
                    ErrorMsgBox("For Fresh goods, only ASN Receipts are allowed for " & m_ClientInfo.Client & " client.", Me.Text)
                    Exit Sub
                End If
            End If
        End If

        If m_ReceiptHeader.CrossdockFlag = True Then
            Sound_Error()
            ErrorMsgBox("The RF Receiving program cannot handle CROSSDOCK receipts. Please use the Desktop Receipt program to check in this receipt instead.", "Error!")
            Exit Sub
        End If

        ' This point is reached only when every check above has passed.
        btnH_SaveReceipt.Enabled = True
        btnTQ_Add.Enabled = True
        btnTSK_StartScan.Enabled = True
        btnTS_StartScan.Enabled = True
        btnTHB_Add.Enabled = True

        '----- Update Last Receipt No ----------
        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_RECEIPT_NO", Me.txtH_ReceiptNo.Text)

        ' The empty-ASN warning reads lvwD_Listview after D_Refresh has run. It only warns and
        ' does not disable the buttons.
        D_Refresh()

        If m_ReceiptHeader.ASNFlag = "Y" Then
            If Me.lvwD_Listview.Items.Count = 0 Then
                Sound_Error()
                ErrorMsgBox("There are no outstanding items in the ASN!", Me.Text)
            End If
        End If
    End Sub

#End Region   'Header - Load
#Region " Header - ReceiptNo Button Click (Get / Create New) "
    'Comment 006 #18 : Create New Receipt
    Private Sub RF3_RECEIPT_GET_RECEIPT_PALLET()
        ' Each pallet number returned by the procedure is collected into mArrayList. Only pallets
        ' whose status is DATA ENTRY or blank go into the three pallet combo boxes, and then the
        ' three unclosed-pallet refreshes run.
        Dim myCMD As New SqlClient.SqlCommand
        Dim myReader As SqlClient.SqlDataReader = Nothing
        Dim myTempStr As String = ""
        Dim mReturn As String = ""
        Dim mTempInt As Integer
        Dim mPalletNo As String
        TestConnection(myCMD)

        ShowWaitCursor()
        myCMD.CommandType = CommandType.StoredProcedure
        myCMD.CommandText = "rf3_receipt_get_receipt_pallet"
        myCMD.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
        myCMD.Parameters.Add(New SqlClient.SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        myCMD.Parameters.Add(New SqlClient.SqlParameter("@mode", ""))
        mTempInt = 0
        mPalletNo = ""

        Dim mArrayList As New ArrayList()

        ' If the command fails, the method jumps to No_Record with an empty list. The reader is
        ' then never closed, and the combo boxes keep their items, but the three refresh calls
        ' still run.
        Try
            myReader = myCMD.ExecuteReader
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox("Unable to get the pallets of this receipt: " & ex.Message, Me.Text)
            GoTo No_Record
        End Try

        ' An error partway through reading keeps the pallet numbers already collected. Those
        ' pallets are still placed into the combo boxes.
        Try
            While myReader.Read = True
                mPalletNo = myReader("pallet_no").ToString()
                mArrayList.Add(mPalletNo)
            End While
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox("Not all pallets of this receipt could be read: " & ex.Message, Me.Text)

        End Try

        ' Only a SqlException from Close is swallowed here.
        Try
            myReader.Close()
        Catch mEx As SqlException
        End Try

No_Record:
        Dim mPL_Info As New clsPalletInfo("")
        mPL_Info.Client = txtH_Client.Text
        ' mPL_Info is reused for each pallet, with PalletNo set before its PL_Status is read. Each
        ' combo box gets Insert(0) only when it does not already contain the number, so there are
        ' no duplicates. Qualifying pallets P1 then P2 end up in the order P2, P1.
        If mArrayList.Count > 0 Then
            For Each mPalletNo In mArrayList
                mPL_Info.PalletNo = mPalletNo
                If mPL_Info.PL_Status = "DATA ENTRY" Or mPL_Info.PL_Status = "" Then
                    If Not cboTQ_PalletNo.Items.Contains(mPalletNo) Then
                        cboTQ_PalletNo.Items.Insert(0, mPalletNo)
                    End If

                    If Not cboTHB_PalletNo.Items.Contains(mPalletNo) Then
                        cboTHB_PalletNo.Items.Insert(0, mPalletNo)
                    End If

                    If Not cboTSK_PalletNo.Items.Contains(mPalletNo) Then
                        cboTSK_PalletNo.Items.Insert(0, mPalletNo)
                    End If
                End If
            Next
        End If

        TQ_RefreshUnclosePallets()
        THB_RefreshUnclosePallets()
        TSK_RefreshUnclosePallets()
        HideWaitCursor()
    End Sub

    ''' <summary>
    ''' The new number comes back through a 50-character output parameter. There is no Try around
    ''' ExecuteNonQuery, so a database error propagates out to the click handler.
    ''' </summary>
    Private Sub RF3_RECEIPT_GET_NEW_RECEIPT_NO()
        Dim myCMD As New SqlClient.SqlCommand
        Dim myTempStr As String = ""
        TestConnection(myCMD)

        ShowWaitCursor()
        myCMD.CommandType = CommandType.StoredProcedure
        myCMD.CommandText = "rf3_receipt_get_new_receipt_no"
        myCMD.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
        myCMD.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        myCMD.Parameters.Add(New SqlClient.SqlParameter("@receipt_no", SqlDbType.NVarChar, 50))
        myCMD.Parameters("@receipt_no").Direction = ParameterDirection.Output
        myCMD.ExecuteNonQuery()

        ' A null output value becomes an empty string through DBNull's ToString.
        Me.txtH_ReceiptNo.Text = myCMD.Parameters("@receipt_no").Value.ToString
        HideWaitCursor()
    End Sub

    ''' <summary>
    ''' A new number is requested only when a client is given and the receipt number box is empty.
    ''' This means an entered number is never overwritten.
    ''' </summary>
    Private Sub btnH_NewReceiptNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_NewReceiptNo.Click
        If Me.txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Receipt No")
            Exit Sub
        End If

        If Me.txtH_ReceiptNo.Text <> "" Then
            Sound_Error()
            ErrorMsgBox("Please CLEAR the 'Rcpt #' field first if you want to generate a new Receipt Number.", "New Receipt No")
            Exit Sub
        End If

        ' Client details are reloaded only when the typed client differs from the loaded one. An
        ' inactive client clears both the box and m_ClientInfo.Client. An active client sets the
        ' close-pallet caption from the putaway-after-checkin flag and is saved as the last
        ' accessed client.
        If m_ClientInfo.Client <> Me.txtH_Client.Text Then
            m_ClientInfo.Client = Me.txtH_Client.Text
            If Not m_ClientInfo.IsActive Then
                Sound_Error()
                ErrorMsgBox(m_ClientInfo.Client & " is " & m_ClientInfo.Status, Me.Text)
                txtH_Client.Text = ""
                m_ClientInfo.Client = ""
                Exit Sub
            End If
            If m_ClientInfo.ReceiptCallPutawayAfterCheckinFlag = "Y" Then
                btnTQ_ClosePallet.Text = ML_Text("C && P Pallet")
            Else
                btnTQ_ClosePallet.Text = ML_Text("Close Pallet")
            End If
            g_Client = m_ClientInfo.Client
            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_CLIENT", g_Client)
        End If

        ' A blank receipt type defaults to the first item. When blind receipts are set to "N",
        ' only the RETURNS type may be created here.
        If Me.cboH_ReceiptType.Text = "" Then Me.cboH_ReceiptType.SelectedIndex = 0
        If m_ClientInfo.ReceiptAllowBlindReceiptFlag = "N" And Me.cboH_ReceiptType.Text <> "RETURNS" Then
            Sound_Error()
            ErrorMsgBox("Blind Receipts of " & Me.cboH_ReceiptType.Text & " type cannot be created from the RF for " & m_ClientInfo.Client & " client.", Me.Text)
            Exit Sub
        End If

        RF3_RECEIPT_GET_NEW_RECEIPT_NO()

        ' After a new number is issued, focus moves to the document reference box.
        SetFocusTextbox(txtH_DocRefNo, False)
    End Sub

    ''' <summary>
    ''' The sender's control name is stored in m_LastActiveControlName before the open-PO popup is
    ''' shown for txtH_PONo.
    ''' </summary>
    Private Sub btnH_PONo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_PONo.Click
        If Not Process_btn_Click_ClientInfoValidation(txtH_Client, m_ClientInfo, Me) Then
            Exit Sub
        End If
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupOpenPOs(Me, txtH_PONo, txtH_Client.Text)
    End Sub
#End Region   'Header - ReceiptNo Button Click (Get / Create New)
End Class
