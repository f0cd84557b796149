Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modFunctions
Imports WMS_RF3.modUI
Imports WMS_RF3.modSQL2K
Imports WMS_RF3.modSound
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary
Imports System.Text
Partial Public Class frmReceivingReturnsRALVIMEX_WELTAVEX
	Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
#End Region
#Region " Declarations "
#End Region
#Region "Form Resize Functions"
#End Region
	Private Sub AddSerialsCartonToPallet()
		' this function should be called with the focus on the scan carton textbox in the 1st function.
		Dim nReturn, nSerialCount, nRowNo As Integer
		
		nSerialCount = CInt2(txtS_SerialCount.Text)
		Dim CartonLocation, ReceiptPallet, ReceiptLocation, dup_pallet As String
		Dim last_row_no As Integer
		Dim bCartonCompleted As Boolean
		
		If nSerialCount = 0 Then ' 0 scanned items in this carton; don't add...
			Sound_Error()
			ErrorMsgBox("Carton must have at least 1 serial.", Me.Text)
			
			cboS_SerialNo.Focus()
			
			Exit Sub
		End If
		
		If m_ReturnCartonItemNo = "" Then
			Sound_Error()
			ErrorMsgBox("Carton must be associated with an item.", Me.Text)
			
			cboS_SerialNo.Focus()
			
			Exit Sub
		End If
		
		' handle everything like a simple cart/box receipt.
		'   the serial reciept should have the same system as the carton/item one; just stop adding to the content table...
		' Add to pallet table
		' Insert the item to the current pallet (multiple items in a pallet, each item can have many cartons).
		' Add to content table (receipt transaction).
		
		txtT_ItemNo.Text = m_ReturnCartonItemNo
		txtT_ItemNo.Tag_Validating = m_ReturnCartonItemNo
		
		Dim Grade, SavedGrade As String
		' T_DisplayItemQty can overwrite the grade, so the grade chosen before the call is put
		' back afterwards.
		SavedGrade = txtT_Grade.Text
		
		Call T_DisplayItemQty(True)

		If txtT_Grade.Text <> SavedGrade Then
			txtT_Grade.Text = SavedGrade
		End If

		' copy the virtual serial number into the carton field...
		txtT_CartonNo.Text = txtS_CartonNo.Text
		
		' add to the Pallet/Location sub table..
		
		If txtH_Client.Text = "" Then
			Sound_Error()
			ErrorMsgBox("Client must be specified.", Me.Text)
			TabControl1.SelectedIndex = 0
			SetFocusTextbox(txtH_Client)
			
			Exit Sub
		End If
		
		If txtH_ReceiptNo.Text = "" Then
			Sound_Error()
			ErrorMsgBox("Receipt No must be specified.", Me.Text)
			TabControl1.SelectedIndex = 0
			SetFocusTextbox(txtH_ReceiptNo)
			
			Exit Sub
		End If

		' cannot add carton to pallet that is not BEFORE CHECK IN or NO SUCH PALLET or EMPTIED.
		If CurrentPalletStatus <> "BEFORE CHECK IN" And CurrentPalletStatus <> "NO SUCH PALLET" And CurrentPalletStatus <> "EMPTIED" Then
			Sound_Error()
			ErrorMsgBox("Pallet " & CurrentPalletNo & " status is " & CurrentPalletStatus & ". No new cartons can be added to this pallet.", Me.Text)
			TabControl1.SelectedIndex = 2
			cboT_PalletNo.Focus()
			Exit Sub
		End If

		' The outputs are reset so values from an earlier carton cannot show up in the duplicate
		' message.
		CartonLocation = "" : ReceiptPallet = "" : ReceiptLocation = "" : dup_pallet = "" : last_row_no = 0
		' check if serial is already received.
		Call SP_RF3_QUERY_CARTON_LOCATION(txtH_Client.Text, txtT_CartonNo.Text, CartonLocation, ReceiptPallet, dup_pallet)
		
		' An empty dup_pallet means the virtual carton is on no pallet yet; any other value names
		' the pallet that already holds it.
		If dup_pallet = "" Then
			nRowNo = 0 : ReceiptLocation = ""
			txtT_Qty.Text = nSerialCount
			
			nReturn = RF3_RECEIPT_ADD_RETURNED_SERIALS_TO_PALLET()
			
			If nReturn < 0 Then
				Exit Sub
			ElseIf nReturn >= 0 Then
				TabControl1.SelectedIndex = 2
				
				' Set the completion flag, if applicable.
				bCartonCompleted = IIf(((nReturn And 1) = 1), True, False)
				m_bASNCompleted = IIf(((nReturn And 10) = 10), True, False)
				m_bPOCompleted = IIf(((nReturn And 100) = 100), True, False)
				
			End If
			
			' Get the receiving location for the item.... only get the location data if the location is empty.
			' while the same item is putaway in adjacent locations based on the order put on pallet.
			If bCartonCompleted = False Or txtT_Location.Text = "" Then
				Dim Dest, DefaultDest, CurrentItemBinOffset As String
				Dim CurrentItemZoneOffset As Integer
				Dest = "" : DefaultDest = "" : CurrentItemBinOffset = "" : CurrentItemZoneOffset = 0

				txtT_Location.Text = ""
				' Mid from position 1 returns the whole grade, so only a grade of exactly "B"
				' passes True.
				Call SP_RF3_RECEIPT_GET_ITEM_PUTAWAY_LOCATION(txtH_Client.Text, txtT_ItemNo.Text, IIf(Mid(txtT_Grade.Text, 1) = "B", True, False), DefaultDest, CurrentItemBinOffset, Dest)
				' The bin offset is what is shown as the location; Dest and DefaultDest are not
				' used.
				txtT_Location.Text = CurrentItemBinOffset
			End If
			
			m_btabDetail_Dirty = True
			
			' The count is kept locally rather than queried again. GetPalletInfo reloads it from
			' the database when the pallet changes.
			CurrentPalletCartonCount = CurrentPalletCartonCount + 1
			txtT_PalletCartonCount.Text = CurrentPalletCartonCount
			
			Dim objItem As New ListViewItem
			With objItem
				' The row number is taken before the insert at the top, so the newest carton has
				' the highest number and numbers fall down the list.
				.Text = CStr(lvwTH_Listview.Items.Count + 1)
				.SubItems.Add(txtT_CartonNo.Text)
				.SubItems.Add(txtT_ItemNo.Text)
				.SubItems.Add(txtT_Qty.Text)
				.SubItems.Add(UOM)
				.SubItems.Add(cboT_PalletNo.Text)
				.SubItems.Add(Date.Now.ToShortTimeString)
			End With
			' Insert new record before older records in list
			lvwTH_Listview.Items.Insert(0, objItem)
			
			' The undo list gets every pallet that received a carton, so cartons can be removed or
			' check-ins undone on it later.
			If Not cboU_PalletNo.Items.Contains(cboT_PalletNo.Text) Then cboU_PalletNo.Items.Add(cboT_PalletNo.Text)
			' The pallet list holds pallets still to be closed. A new pallet goes at the top and
			' the unclosed-pallet display is refreshed.
			If Not cboT_PalletNo.Items.Contains(cboT_PalletNo.Text) Then
				cboT_PalletNo.Items.Insert(0, cboT_PalletNo.Text)
				Call T_RefreshUnclosePallets()
			End If
			txtT_LastCartonNo.Text = txtT_CartonNo.Text
			
			' the following code is no longer used (previously was used to show bar chart)
			txtT_ASNQtyRcvd.Text = CInt2(txtT_ASNQtyRcvd.Text) + nSerialCount
			
			txtT_CartonNo.Text = ""
			txtT_Qty.Text = ""
			
			' clear the serial/carton textboxes.
			' leave the grade alone
			txtS_CartonNo.Text = ""
			cboS_SerialNo.Items.Clear()
			cboS_SerialNo.Text = ""
			txtS_ItemNo.Text = ""
			txtS_ItemDescription.Text = ""
			txtS_SerialStatus.Text = ""
			txtS_SerialCount.Text = ""
			
			SetFocusTextbox(txtT_CartonNo)
			
			' When both the PO and the ASN are completed, only the PO message is shown.
			If m_bASNCompleted = True Or m_bPOCompleted = True Then
				If m_bPOCompleted = True Then
					Sound_OK()
					InfoMsgBox("PO completed! Please Close Pallet.", Me.Text)
				Else
					Sound_OK()
					InfoMsgBox("ASN completed! Please Close Pallet.", Me.Text)
				End If
				
			End If
		Else
			Dim PromptMsg As String : PromptMsg = ""
			' Adding twice to the current pallet and a carton checked in elsewhere get different
			' messages. Both text boxes hold the same carton number, because it was copied above.
			If dup_pallet = cboT_PalletNo.Text Then
				PromptMsg = "Virtual carton " & txtS_CartonNo.Text & " has already been added to this pallet! Please generate another virtual carton number."
			Else
				PromptMsg = "Virtual carton " & txtT_CartonNo.Text & " has already been checked in on pallet " & dup_pallet & " in location (" & CartonLocation & "," & ReceiptPallet & "). Please generate another virtual carton number."
			End If
			
			Sound_Error()
			ErrorMsgBox(PromptMsg, Me.Text)
		End If
	End Sub
	Private Function RF3_RECEIPT_ADD_RETURNED_CARTON_TO_PALLET() As Integer
		Dim db As New SqlClient.SqlCommand
		Dim dr As SqlClient.SqlDataReader = Nothing
		TestConnection(db)
		ShowWaitCursor()
		
		db.CommandType = CommandType.StoredProcedure
		db.CommandText = "rf3_receipt_add_returned_carton_to_pallet"
		db.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@po_no", txtH_PONo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@warehouse", g_UserProfile.Warehouse))
		db.Parameters.Add(New SqlClient.SqlParameter("@station", g_UserProfile.ReceiptStation))
		db.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
		db.Parameters.Add(New SqlClient.SqlParameter("@pallet_no", cboT_PalletNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@carton_no", txtT_CartonNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@item_no", txtT_ItemNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@qty", CDbl2(txtT_Qty.Text)))
		db.Parameters.Add(New SqlClient.SqlParameter("@grade", txtT_Grade.Text))
		
		' -888 stays when the procedure returns no row, and -999 marks an exception while
		' executing or reading. Only the first row's sqlstatus and sqlmsg are used.
		Dim nReturn As Integer = -888
		Dim strMessage As String = "No records found."
		Try
			dr = db.ExecuteReader()
			While dr.Read
				nReturn = dr("sqlstatus")
				strMessage = dr("sqlmsg").ToString()
				Exit While
			End While
		Catch ex As Exception
			nReturn = -999
			strMessage = "SQL Server error: " & ex.Message
		End Try
		If dr IsNot Nothing Then dr.Close()
		HideWaitCursor()
		
		If nReturn < 0 Then
			Sound_Error()
			ErrorMsgBox("Error : " & nReturn.ToString & vbCrLf & vbCrLf & strMessage, Me.Text)
			Return nReturn
		Else
			Sound_Beep()
			' On success the message column carries the unit of measure, which the history list
			' shows for the carton.
			UOM = strMessage
		End If
		Return nReturn
	End Function
	
	Private Function RF3_RECEIPT_ADD_RETURNED_SERIALS_TO_PALLET() As Integer
		Dim db As New SqlClient.SqlCommand
		Dim dr As SqlClient.SqlDataReader = Nothing
		TestConnection(db)
		ShowWaitCursor()
		
		Dim strValue As New System.Text.StringBuilder
		Dim I As Integer
		' Each serial is followed by a pipe and the trailing pipe is then cut, so serials A1 and
		' B2 are sent as "A1|B2". This needs at least one entry in the serial list, because
		' cutting a character from an empty builder throws.
		For I = 0 To cboS_SerialNo.Items.Count - 1
			strValue.Append(cboS_SerialNo.Items(I).ToString)
			strValue.Append("|")
		Next
		' remove the last separator
		strValue.Remove(strValue.Length - 1, 1)
		Dim serialList As String = strValue.ToString
		
		db.CommandType = CommandType.StoredProcedure
		db.CommandText = "rf3_receipt_add_returned_serials_to_pallet"
		db.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@po_no", txtH_PONo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@warehouse", g_UserProfile.Warehouse))
		db.Parameters.Add(New SqlClient.SqlParameter("@station", g_UserProfile.ReceiptStation))
		db.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
		db.Parameters.Add(New SqlClient.SqlParameter("@pallet_no", cboT_PalletNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@carton_no", txtS_CartonNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@serial_no_list", serialList))
		db.Parameters.Add(New SqlClient.SqlParameter("@grade", txtT_Grade.Text))
		
		' -888 stays when the procedure returns no row, and -999 marks an exception while
		' executing or reading. Only the first row's sqlstatus and sqlmsg are used.
		Dim nReturn As Integer = -888
		Dim strMessage As String = "No records found."
		Try
			dr = db.ExecuteReader()
			While dr.Read
				nReturn = dr("sqlstatus")
				strMessage = dr("sqlmsg").ToString()
				Exit While
			End While
		Catch ex As Exception
			nReturn = -999
			strMessage = "SQL Server error: " & ex.Message
		End Try
		If dr IsNot Nothing Then dr.Close()
		HideWaitCursor()
		
		If nReturn < 0 Then
			Sound_Error()
			ErrorMsgBox("Error : " & nReturn.ToString & vbCrLf & vbCrLf & strMessage, Me.Text)
			Return nReturn
		Else
			Sound_Beep()
			If (nReturn >= 0) Then
				' On success the message column carries the unit of measure, which
				' AddSerialsCartonToPallet writes into the new history row.
				UOM = strMessage
			End If
		End If
		Return nReturn
	End Function
	
	Private Function RF3_RECEIPT_CHECKIN_PALLET() As Integer
		Dim db As New SqlClient.SqlCommand
		Dim dr As SqlClient.SqlDataReader = Nothing
		TestConnection(db)
		ShowWaitCursor()
		
		db.CommandType = CommandType.StoredProcedure
		db.CommandText = "rf3_receipt_checkin_pallet"
		db.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@pallet_no", cboT_PalletNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@warehouse", g_UserProfile.Warehouse))
		db.Parameters.Add(New SqlClient.SqlParameter("@station", g_UserProfile.ReceiptStation))
		db.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
		
		Dim nReturn As Integer = -888
		Dim strMessage As String = "No records found."
		' Execution errors are caught and returned as -999, as in the add and remove calls, so
		' ClosePallet can stop before any pallet state is cleared.
		Try
			dr = db.ExecuteReader()
			While dr.Read
				nReturn = dr("sqlstatus")
				strMessage = dr("sqlmsg").ToString()
				Exit While
			End While
		Catch ex As Exception
			nReturn = -999
			strMessage = "SQL Server error: " & ex.Message
		End Try
		If dr IsNot Nothing Then dr.Close()
		HideWaitCursor()
		If nReturn < 0 Then
			Sound_Error()
			ErrorMsgBox("Error : " & nReturn.ToString & vbCrLf & vbCrLf & strMessage, Me.Text)
			Return nReturn
		End If
		
		' This should print the pallet by the user...
		If m_PalletLabelName <> "" Then
			If modGlobalVariables.g_ZebraNetbridgePrinting Then
				Call SP_RF3_PRINT_ZEBRA_RECEIPT_PALLET(1, cboT_PalletNo.Text)
			Else
				Call SP_RF_PRINT_QUEUE(1, m_PalletLabelName, cboT_PalletNo.Text, Nothing, Nothing, Nothing, _
				 Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
				 m_PalletLabelMode)
			End If
		End If
		Return nReturn
	End Function
	
	Private Function RF3_RECEIPT_UNDO_CHECKIN_PALLET() As Integer
		Dim db As New SqlClient.SqlCommand
		Dim dr As SqlClient.SqlDataReader = Nothing
		TestConnection(db)
		ShowWaitCursor()
		
		db.CommandType = CommandType.StoredProcedure
		db.CommandText = "rf3_receipt_undo_checkin_pallet"
		db.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
		' Undo works on the pallet picked in the undo list, not on the pallet being built.
		db.Parameters.Add(New SqlClient.SqlParameter("@pallet_no", cboU_PalletNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
		
		Dim nReturn As Integer = -888
		Dim strMessage As String = "No records found."
		Try
			dr = db.ExecuteReader()
			While dr.Read
				nReturn = dr("sqlstatus")
				strMessage = dr("sqlmsg").ToString()
				Exit While
			End While
		Catch ex As Exception
			nReturn = -999
			strMessage = "SQL Server error: " & ex.Message
		End Try
		If dr IsNot Nothing Then dr.Close()
		HideWaitCursor()
		If nReturn < 0 Then
			Sound_Error()
			ErrorMsgBox("Error : " & nReturn.ToString & vbCrLf & vbCrLf & strMessage, Me.Text)
		End If
		Return nReturn
		
	End Function
	
	Private Function RF3_RECEIPT_REMOVE_CARTON_FROM_PALLET() As Integer
		Dim db As New SqlClient.SqlCommand
		Dim dr As SqlClient.SqlDataReader = Nothing
		TestConnection(db)
		ShowWaitCursor()
		
		db.CommandType = CommandType.StoredProcedure
		db.CommandText = "rf3_receipt_remove_carton_from_pallet"
		db.Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
		' Removal uses the pallet and carton picked on the undo page. Errors are titled for that
		' page.
		db.Parameters.Add(New SqlClient.SqlParameter("@pallet_no", cboU_PalletNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@carton_no", txtU_CartonNo.Text))
		db.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
		
		Dim nReturn As Integer = -888
		Dim strMessage As String = "No records found."
		Try
			dr = db.ExecuteReader()
			While dr.Read
				nReturn = dr("sqlstatus")
				strMessage = dr("sqlmsg").ToString()
				Exit While
			End While
		Catch ex As Exception
			nReturn = -999
			strMessage = "SQL Server error: " & ex.Message
		End Try
		If dr IsNot Nothing Then dr.Close()
		HideWaitCursor()
		
		If nReturn < 0 Then
			Sound_Error()
			ErrorMsgBox("Error : " & nReturn.ToString & vbCrLf & vbCrLf & strMessage, "Undo Receive Carton")
		End If
		
		Return nReturn
	End Function

	Private Sub cboT_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboT_PalletNo.KeyUp
		If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Enter Then
			
			' Pallet data is reloaded only when the pallet number changes, so pressing Enter again
			' on the same pallet does no query.
			If cboT_PalletNo.Text <> "" And cboT_PalletNo.Text <> CurrentPalletNo Then
				Call GetPalletInfo()
			End If
			
			SetFocusTextbox(txtT_ItemNo)
		End If
	End Sub

	Private Sub GetPalletInfo()
		If cboT_PalletNo.Text <> "" Then
			' CurrentPalletNo is set first, because both queries below and the change check in the
			' pallet events depend on it.
			CurrentPalletNo = cboT_PalletNo.Text
			
			' get the new carton count...
			CurrentPalletCartonCount = SP_RF3_QUERY_PALLET_CARTON_COUNT(txtH_Client.Text, CurrentPalletNo)
			txtT_PalletCartonCount.Text = CurrentPalletCartonCount
			Call SP_RF3_QUERY_PALLET_STATUS(txtH_Client.Text, CurrentPalletNo, CurrentPalletStatus)
		End If
	End Sub

	Private Sub cboT_PalletNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboT_PalletNo.Validating
	End Sub

	Private Sub cboT_PalletNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboT_PalletNo.SelectedIndexChanged
		If cboT_PalletNo.Text <> "" And cboT_PalletNo.Text <> CurrentPalletNo Then
			Call GetPalletInfo()
			SetFocusTextbox(txtT_ItemNo)
			
		End If
	End Sub

	Private Sub lvwTH_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTH_Listview.SelectedIndexChanged
		Dim i As Integer
		
		' With several rows selected, the last selected row fills the detail fields.
		For Each i In lvwTH_Listview.SelectedIndices
			txtTH_CartonNo.Text = lvwTH_Listview.Items(i).SubItems(1).Text
			txtTH_ItemNo.Text = lvwTH_Listview.Items(i).SubItems(2).Text
			txtTH_Qty.Text = CDbl2(lvwTH_Listview.Items(i).SubItems(3).Text)
			lblTH_UOM.Text = lvwTH_Listview.Items(i).SubItems(4).Text
			txtTH_PalletNo.Text = lvwTH_Listview.Items(i).SubItems(5).Text
			
		Next
	End Sub
	
	Private Sub btnT_ClosePallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_ClosePallet.Click
		Call ClosePallet()
	End Sub
	
	Private Sub ClosePallet()
		' closes the pallet
		Dim nReturn As Integer
		Dim CartonLocation, ReceiptPallet, ReceiptLocation As String
		Dim last_row_no As Integer
		
		' If pallet is already checked in, ignore
		
		If cboT_PalletNo.Text = "" Then
			Sound_Error()
			ErrorMsgBox("Pallet No must be specified.", "Close Pallet")
			
			cboT_PalletNo.Focus()
			Exit Sub
		End If

		' see if the pallet is a checked in pallet.
		If CurrentPalletStatus = "AFTER CHECK IN - BEFORE PUTAWAY" Or CurrentPalletStatus = "AFTER PUTAWAY" Then
			Sound_Error()
			ErrorMsgBox("Pallet " & cboT_PalletNo.Text & " has already been checked in.", Me.Text)
			Exit Sub
		End If

		' single item in case could this is a returned item, then let's take care of it here...
		'   the serial reciept should have the same system as the carton/item one; just stop adding to the content table...
		'
		'   open every order with this pallet and close them...
		'     only for returned items.....
		'   flag pallet as "AFTER check in..."
		'   set quantity to 0

		nReturn = RF3_RECEIPT_CHECKIN_PALLET()
		If nReturn < 0 Then Exit Sub
		
		CartonLocation = "" : ReceiptPallet = "" : ReceiptLocation = "" : last_row_no = 0
		' replaces all the code related to updating pallet putaway table, location.
		
		' remove this pallet from the toclose pallet list...
		If cboT_PalletNo.Items.Contains(cboT_PalletNo.Text) Then
			cboT_PalletNo.Items.Remove(cboT_PalletNo.Text)
			Call T_RefreshUnclosePallets()
		End If
		cboT_PalletNo.Text = ""
		
		' Clearing CurrentPalletNo makes the next pallet entry query again, even if the same
		' number is typed.
		CurrentPalletNo = "" : CurrentPalletStatus = "" : CurrentPalletCartonCount = 0 : txtT_PalletCartonCount.Text = ""
		
		Call T_ClearTextBoxes(True)
		
		Select Case nReturn
			Case 0 ' no receipt completed
				Sound_OK()
				cboT_PalletNo.Focus()
			Case 1 ' receipt completed.
				' The receipt header is cleared only when status 1 comes back and no other pallet
				' on this screen is still open.
				If cboT_PalletNo.Items.Count = 0 Then
					' close receiving
					Sound_ReceiptCompleted()
					InfoMsgBox("All items for receipt " & txtH_ReceiptNo.Text & " have been checked in. Receipt closed.", Me.Text)
					TabControl1.SelectedIndex = 0
					Call ClearHeaderPage()
					Call ClearDetailPage()
					lvwD_Listview.Items.Clear()
					' notice in 2k; we do not let him go back to whack on the carton page at all.
					SetFocusTextbox(txtH_ReceiptNo)
				Else
					' any other pallets unclosed yet?
				End If
			Case Else ' unknown status....
		End Select
	End Sub
	
	Private Sub btnU_Remove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnU_Remove.Click
		Call RemoveCartonFromPallet()
	End Sub
End Class
