' Receives serialized cartons onto pallets from a handheld receiving form. AddCartonToPallet
' checks the header fields, the pallet status, the item, the grade and the carton's serial count.
' It then calls RF3_RECEIPT_ADD_CARTON_TO_PALLET to post the carton, looks up a put-away location,
' prints a carton label and updates the on-screen history and running totals. The other functions
' wrap stored procedures that update the receipt header, check in a pallet (and print its label),
' undo a pallet check-in and remove a carton; each returns a status whose negative values mean
' failure and have already been shown to the user. Check-in and add read the T-tab controls, while
' undo and remove read the U-tab pallet combo and carton box.
Imports System.Data.SqlClient
Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modSQL2K
Imports WMS_RF3.modFunctions
Imports WMS_RF3.modSound
Imports WMS_RF3.modUI

Partial Public Class frmReceivingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

#Region " RECEIPT TRANSACTION TAB "

    '-------------------------------------------------------
    'RECEIPT TRANSACTION
    '-------------------------------------------------------
    Private Sub AddCartonToPallet()

        ' Header checks come first and switch back to the first tab, so the operator lands on the
        ' missing field. Each failed check beeps, shows a message and leaves without touching the
        ' database.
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

        If cboT_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            cboT_PalletNo.Focus()
            Exit Sub
        End If

        ' Only a pallet that is not yet checked in, does not exist yet, or has been emptied may
        ' take new cartons. CurrentPalletStatus is whatever was loaded for CurrentPalletNo, so it
        ' matches the combo only after the Enter handler below has run GetPalletInfo.
        If CurrentPalletStatus <> "BEFORE CHECK IN" And CurrentPalletStatus <> "NO SUCH PALLET" And CurrentPalletStatus <> "EMPTIED" Then
            Sound_Error()
            ErrorMsgBox("Pallet " + CurrentPalletNo + " status is " & CurrentPalletStatus & ". No new cartons can be added to this pallet.", Me.Text)
            cboT_PalletNo.Focus()
            Exit Sub
        End If

        If txtT_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", Me.Text)
            SetFocusTextbox(txtT_ItemNo)
            Exit Sub
        Else
            ' The client and item are copied onto m_ProductInfo only when they differ from what it
            ' already holds. SerialNoFlag is read right after, so this form accepts only items
            ' flagged as serialized.
            If (m_ProductInfo.Client <> txtH_Client.Text) Or (m_ProductInfo.ItemNo <> txtT_ItemNo.Text) Then
                'Item has been changed
                m_ProductInfo.Client = txtH_Client.Text
                m_ProductInfo.ItemNo = txtT_ItemNo.Text
            End If

            If m_ProductInfo.SerialNoFlag = "N" Or m_ProductInfo.SerialNoFlag = "" Then
                Sound_Error()
                ErrorMsgBox("Item No " + m_ProductInfo.ItemNo + " is not defined as a Serial No product.", Me.Text)
                SetFocusTextbox(txtT_ItemNo)
                Exit Sub
            End If
        End If

        If txtT_CartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            Exit Sub
        End If

        If txtT_Grade.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Grade must be specified.", Me.Text)
            SetFocusTextbox(txtT_Grade)
            Exit Sub
        Else
            ' Grades must be keys of clsGradeList.GradeList. An unknown grade is cleared so the
            ' operator can rescan it.
            If clsGradeList.GradeList.ContainsKey(txtT_Grade.Text) = False Then
                Sound_Error()
                ErrorMsgBox(txtT_Grade.Text + " is an invalid grade.", Me.Text)
                txtT_Grade.Text = ""
                SetFocusTextbox(txtT_Grade)

                'Re-select the txtbox for users
                Exit Sub
            Else
                ' Verify if grade has changed and if so, display an Acknowledgement message:
                If txtT_Grade.Text <> m_T_PreviousGrade Then
                    Dim result As MsgBoxResult
                    Sound_Error()
                    result = YesNoMsgBox("Grade has been changed from " & Chr(13) & Chr(10) & m_T_PreviousGrade & " to " & txtT_Grade.Text & "." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Are you sure you want to set the grade to " & txtT_Grade.Text & "?", "Change Grade?", 1)

                    Select Case result
                        Case MsgBoxResult.No
                            txtT_Grade.Text = m_T_PreviousGrade
                            SetFocusTextbox(txtT_Grade)
                            Exit Sub
                    End Select
                End If
            End If
        End If

        Dim ReturnCode As Integer

        '-------------------------------------------
        'Check to see if CARTON is empty or not
        '-------------------------------------------
        Dim strItemNo As String
        Dim strCartonLoc1 As String
        Dim strCartonLoc2 As String
        Dim strCartonPallet As String
        Dim strCartonStatus As String
        Dim lngCartonQty As Integer


        '-------------------------------------------------------------
        'Check to see the running no generated for serialized item
        '-------------------------------------------------------------
        strItemNo = ""
        ' Looks up which item the carton's ASN serials belong to. An empty result skips the item
        ' cross-check. A mismatch is still accepted when the entered item number contains the
        ' returned one as a substring, for example entered ABC123-X with serials for ABC123.
        strItemNo = SP_RF3_QUERY_PRODUCT_SERIAL_ASN(txtH_Client.Text, "", txtT_CartonNo.Text)
        If Not strItemNo = "" Then
            If strItemNo <> txtT_ItemNo.Text Then
                If InStr(txtT_ItemNo.Text, strItemNo) > 0 Then
                    GoTo Continue_Checkin
                Else
                    Sound_Error()
                    ErrorMsgBox("Carton " & txtT_CartonNo.Text & " contains serials for Item No " & strItemNo & ", and cannot be checked in under Item No " & txtT_ItemNo.Text, "Item No Error")
                    SetFocusTextbox(txtT_CartonNo)
                    Exit Sub
                End If
            End If
        End If

' Target of the GoTo above. The code from here on also runs directly when no item mismatch was
' found.
Continue_Checkin:

        strCartonLoc1 = ""
        strCartonLoc2 = ""
        strCartonPallet = ""
        strCartonStatus = ""
        lngCartonQty = 0

        'Get LOC and PALLET NO
        SP_RF3_QUERY_CARTON_LOCATION(txtH_Client.Text, txtT_CartonNo.Text, strCartonLoc1, strCartonLoc2, strCartonPallet)

        If strCartonPallet = "" Then

            '-------------------------------------------------------------
            'Check to see if carton quantity matches with serials in TD1
            '-------------------------------------------------------------
            Dim lngSerialQty As Integer = 0
            Dim lngCartonQtyDefined As Integer = 0
            Dim ln_SystemUOM As String = ""
            Dim lngRemainingQty As Integer
            ' The serial count becomes the carton quantity shown in txtT_Qty, and that text is
            ' what is later sent as @qty.
            lngSerialQty = SP_RF3_QUERY_CARTON_SERIAL_ASN_COUNT(txtH_Client.Text, txtT_CartonNo.Text)

            txtT_Qty.Text = lngSerialQty

            If lngSerialQty = 0 Then
                Sound_Error()
                ErrorMsgBox("Carton has ZERO serials!", Me.Text)
                SetFocusTextbox(txtT_CartonNo)
                Exit Sub
            Else
                ' The item's CTN unit of measure supplies the standard carton quantity. A zero
                ' result means no usable definition, and the carton is refused.
                SP_RF3_GET_PRODUCT_UOM(txtH_Client.Text, txtT_ItemNo.Text, "CTN", ln_SystemUOM, lngCartonQtyDefined)
                If lngCartonQtyDefined = 0 Then
                    Sound_Error()
                    ErrorMsgBox("Item " & txtT_ItemNo.Text & " does not have a valid 'CTN' uom definition!", Me.Text)
                    SetFocusTextbox(txtT_CartonNo)
                    Exit Sub
                End If
                ' Remaining is the ASN requirement minus what has been received so far, and a
                ' carton may not exceed it. Example: required 100, received 80 gives remaining 20,
                ' so a 24-serial carton is refused here.
                lngRemainingQty = CDbl2(txtT_ASNQtyReq.Text) - CDbl2(txtT_ASNQtyRcvd.Text)
                If lngRemainingQty < lngSerialQty Then
                    Sound_Error()
                    ErrorMsgBox("Excess receipt qty error! Carton has " & lngSerialQty & " serials but only " & lngRemainingQty & " are required!", Me.Text)
                    SetFocusTextbox(txtT_CartonNo)
                    Exit Sub
                End If
                ' An odd-sized carton only needs confirmation when it matches neither the CTN
                ' quantity nor the exact remainder. Example: CTN quantity 24 and remaining 20: a
                ' 20-serial carton passes silently, while an 18-serial carton asks for a Yes.
                If lngSerialQty <> lngCartonQtyDefined And lngSerialQty <> lngRemainingQty Then
                    Sound_Error()
                    ErrorMsgBox("Warning! Carton " & txtT_CartonNo.Text & " has " & lngSerialQty & " serials instead of " & lngCartonQtyDefined & "!", Me.Text)

                    If YesNoMsgBox("Do you want to add Carton " & txtT_CartonNo.Text & " anyway?", Me.Text, 1) <> MsgBoxResult.Yes Then Exit Sub
                End If
                If txtT_Qty.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("There are no serials recorded with this carton.", Me.Text)
                    Exit Sub
                End If
            End If
            '-------------------------------------------------------------

            Dim blnHeaderUpdated As Boolean
            ' A negative code means the post failed and the error was already shown. The boxes are
            ' cleared only if the global setting asks for it.
            ReturnCode = RF3_RECEIPT_ADD_CARTON_TO_PALLET()
            If ReturnCode < 0 Then
                If g_ClearTextboxAfterErrorTrx Then
                    T_ClearTextBoxes(False)
                End If
                Exit Sub
            Else
                ' A non-negative code is masked three ways to set the header-updated flag and the
                ' ASN and PO completion flags used further down.
                blnHeaderUpdated = IIf((ReturnCode And 1) = 1, True, False)
                m_bASNCompleted = IIf((ReturnCode And 10) = 10, True, False)
                m_bPOCompleted = IIf((ReturnCode And 100) = 100, True, False)
            End If

            'Get PutAway Location for new checked-in carton
            If blnHeaderUpdated = False Or txtT_Location.Text = "" Then
                Dim strPalletLoc As String
                Dim strLocType As String
                Dim strZone As String
                Dim intTier As Integer

                strZone = ""
                strLocType = ""
                strPalletLoc = ""
                intTier = 0

                txtT_Location.Text = ""
                If txtT_CartonNo.Text <> "" Then
                    SP_RF3_RECEIPT_GET_CARTON_PUTAWAY_LOCATION(txtH_Client.Text, txtH_ReceiptNo.Text, cboT_PalletNo.Text, txtT_CartonNo.Text, strLocType, strPalletLoc, strZone)
                Else
                    ' The boolean passed here is true only when the whole grade text equals "B".
                    SP_RF3_RECEIPT_GET_ITEM_PUTAWAY_LOCATION(txtH_Client.Text, txtT_ItemNo.Text, IIf(Mid(txtT_Grade.Text, 1) = "B", True, False), strLocType, strPalletLoc, strZone)
                End If

                txtT_Location.Text = strPalletLoc
            End If

            ' A carton label is printed only when a label name is configured. The global Zebra
            ' setting decides whether it goes straight to the printer or into the print queue.
            If (m_CartonLabelName <> "") Then

                If g_ZebraNetbridgePrinting Then
                    '--------------------------------------------------------
                    ' A. Zebra Network Setup - Peer to Peer Printing Only
                    '--------------------------------------------------------
                    SP_RF3_PRINT_ZEBRA_RECEIPT_CARTON(1, txtH_Client.Text, txtT_CartonNo.Text)
                Else
                    '-------------------------------------------------------
                    'B Other Network Setup - Any other Network Printing
                    '-------------------------------------------------------
                    SP_RF_PRINT_QUEUE(1, m_CartonLabelName, txtH_Client.Text, txtT_CartonNo.Text, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, m_CartonLabelMode)

                End If
            End If


            ' Marks the detail tab as needing a refresh and bumps the pallet's carton count
            ' locally, without asking the database again.
            m_btabDetail_Dirty = True
            CurrentPalletCartonCount = CurrentPalletCartonCount + 1
            txtT_PalletCartonCount.Text = CurrentPalletCartonCount

            Dim lvItem As New ListViewItem
            With lvItem
                ' The row number is the count before the insert plus one, and the row goes in at
                ' index 0. Example: with 3 rows present, the new row is labelled 4 and sits at the
                ' top. UOM is the value the add function stored from sqlmsg.
                .Text = lvwTH_Listview.Items.Count + 1
                .SubItems.Add(txtT_CartonNo.Text)
                .SubItems.Add(txtT_ItemNo.Text)
                .SubItems.Add(txtT_Qty.Text)
                .SubItems.Add(UOM)
                .SubItems.Add(cboT_PalletNo.Text)
                .SubItems.Add(DateTime.Now.ToShortTimeString())
            End With
            lvwTH_Listview.Items.Insert(0, lvItem)

            ' Makes the pallet selectable on the undo tab. A pallet new to the T combo is also put
            ' first in its list, and the unclosed-pallet list is refreshed.
            If Not cboU_PalletNo.Items.Contains(cboT_PalletNo.Text) Then
                cboU_PalletNo.Items.Add(cboT_PalletNo.Text)
            End If

            If Not cboT_PalletNo.Items.Contains(cboT_PalletNo.Text) Then
                cboT_PalletNo.Items.Insert(0, cboT_PalletNo.Text)
                T_RefreshUnclosePallets()
            End If

            'Just keep previous carton and pallet no
            txtT_LastCartonNo.Text = txtT_CartonNo.Text
            ' Adds this carton's quantity to the received total on screen, so the
            ' remaining-quantity check for the next carton already includes it. Example: 80
            ' received plus 20 shows 100.
            txtT_ASNQtyRcvd.Text = CDbl2(txtT_ASNQtyRcvd.Text) + CDbl2(txtT_Qty.Text)

            ' Clears the carton and quantity boxes for the next scan while keeping item, grade and
            ' pallet.
            txtT_CartonNo.Text = ""
            txtT_Qty.Text = ""

            SetFocusTextbox(txtT_CartonNo)

            ' A completed PO takes precedence over a completed ASN in the message, and both ask
            ' the operator to close the pallet.
            If m_bASNCompleted = True Or m_bPOCompleted = True Then
                If m_bPOCompleted Then
                    Sound_OK()
                    InfoMsgBox("PO completed! Please Close Pallet.", Me.Text)
                Else
                    Sound_OK()
                    InfoMsgBox("ASN completed! Please Close Pallet.", Me.Text)
                End If
            End If

        Else
            Dim strErrorMessage As String
            strErrorMessage = ""

            ' The carton is already on a pallet. The message tells apart the pallet being loaded
            ' and another pallet, and for another pallet it also gives that pallet's location.
            If strCartonPallet = cboT_PalletNo.Text Then
                strErrorMessage = "Carton " & txtT_CartonNo.Text & " has already been added to this pallet!"
            Else
                strErrorMessage = "Carton " & txtT_CartonNo.Text & " has already been checked in on pallet " & strCartonPallet & " in location (" & strCartonLoc1 & "," & strCartonLoc2 & ")."
            End If
            Sound_Error()
            ErrorMsgBox(strErrorMessage, Me.Text)
            SetFocusTextbox(txtT_CartonNo)
        End If

    End Sub

    ''' <summary>
    ''' Posts one carton through the rf3_receipt_add_carton_to_pallet procedure using the header,
    ''' user-profile and T-tab values. The quantity is sent as a number converted from txtT_Qty.
    ''' </summary>
    Private Function RF3_RECEIPT_ADD_CARTON_TO_PALLET() As Integer
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader = Nothing

        TestConnection(cmd)
        ShowWaitCursor()

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_receipt_add_carton_to_pallet"

        cmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        cmd.Parameters.Add(New SqlParameter("@po_no", txtH_PONo.Text))
        cmd.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        cmd.Parameters.Add(New SqlParameter("@station", g_UserProfile.ReceiptStation))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        cmd.Parameters.Add(New SqlParameter("@pallet_no", cboT_PalletNo.Text))
        cmd.Parameters.Add(New SqlParameter("@carton_no", txtT_CartonNo.Text))
        cmd.Parameters.Add(New SqlParameter("@item_no", txtT_ItemNo.Text))
        cmd.Parameters.Add(New SqlParameter("@qty", CDbl2(txtT_Qty.Text)))
        cmd.Parameters.Add(New SqlParameter("@grade", txtT_Grade.Text))

        ' Stays at -888 with "No records found." when the procedure returns no row, so an empty
        ' result counts as a failure.
        Dim sqlStatus As Integer = -888
        Dim sqlMsg As String = "No records found."

        Try
            reader = cmd.ExecuteReader()

            ' Only the first row's sqlstatus and sqlmsg are read. An exception becomes status -999
            ' with the server message attached.
            While reader.Read()
                sqlStatus = reader.Item("sqlstatus")
                sqlMsg = reader.Item("sqlmsg").ToString
                Exit While
            End While
            reader.Close()
        Catch ex As Exception
            sqlStatus = -999
            sqlMsg = "SQL Server error: " + ex.Message
        Finally
            If reader IsNot Nothing Then
                reader.Close()
            End If
        End Try

        HideWaitCursor()

        If sqlStatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & sqlStatus.ToString & vbCrLf & vbCrLf & sqlMsg, Me.Text)
            Return sqlStatus
        Else
            ' On success, sqlmsg carries the unit of measure and is stored in UOM for the history
            ' row. The raw status is returned so the caller can read its flag bits.
            Sound_Beep()
            UOM = sqlMsg
            Return sqlStatus
        End If
    End Function

    ''' <summary>
    ''' Updates the receipt header with the document reference number through
    ''' rf3_receipt_update_receipt_header. There is no Try block here, so an exception from
    ''' ExecuteReader goes to the caller. A missing row returns -888.
    ''' </summary>
    Private Function RF3_RECEIPT_UPDATE_RECEIPT_HEADER() As Integer
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader = Nothing

        TestConnection(cmd)
        ShowWaitCursor()

        Dim sqlStatus As Integer = -888
        Dim sqlMsg As String = "No records found."

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_receipt_update_receipt_header"

        cmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@ref_no", txtH_DocRefNo.Text))

        reader = cmd.ExecuteReader()
        While reader.Read()
            sqlStatus = reader.Item("sqlstatus")
            sqlMsg = reader.Item("sqlmsg").ToString
            Exit While
        End While
        reader.Close()
        HideWaitCursor()

        If sqlStatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & sqlStatus.ToString & vbCrLf & vbCrLf & sqlMsg, Me.Text)
        End If
        Return sqlStatus
    End Function

    ''' <summary>
    ''' Checks in the T-tab pallet through a helper that returns the status and message in its ByRef
    ''' arguments. The pallet label is printed only after a non-negative status and only when a
    ''' pallet label name is set.
    ''' </summary>
    Private Function RF3_RECEIPT_CHECKIN_PALLET() As Integer
        Dim strErrorMessage As String = ""
        Dim sqlStatus As Integer
        SP_RF3_RECEIPT_CHECKIN_PALLET(txtH_Client.Text, txtH_ReceiptNo.Text, cboT_PalletNo.Text, g_UserProfile.Warehouse, g_UserProfile.ReceiptStation, g_UserProfile.UserID, sqlStatus, strErrorMessage)

        If sqlStatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & sqlStatus.ToString & vbCrLf & vbCrLf & strErrorMessage, Me.Text)
        End If

        ' Label routing follows the same Zebra-or-queue choice as for cartons, but with the pallet
        ' number as the only key.
        If sqlStatus >= 0 And (m_PalletLabelName <> "") Then

            If g_ZebraNetbridgePrinting Then
                '--------------------------------------------------------
                ' A. Zebra Network Setup - Peer to Peer Printing Only
                '--------------------------------------------------------
                SP_RF3_PRINT_ZEBRA_RECEIPT_PALLET(1, cboT_PalletNo.Text)
            Else
                '-------------------------------------------------------
                'B Other Network Setup - Any other Network Printing
                '-------------------------------------------------------
                SP_RF_PRINT_QUEUE(1, m_PalletLabelName, cboT_PalletNo.Text, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, m_PalletLabelMode)

            End If
        End If

        Return sqlStatus
    End Function

    ''' <summary>
    ''' Reverses a pallet check-in for the pallet chosen in the U-tab combo, not the T-tab one. It
    ''' returns the first row's status, or -888 when there is none.
    ''' </summary>
    Private Function RF3_RECEIPT_UNDO_CHECKIN_PALLET() As Integer
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader = Nothing

        TestConnection(cmd)
        ShowWaitCursor()

        Dim sqlStatus As Integer = -888
        Dim sqlMsg As String = "No records found."

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_receipt_undo_checkin_pallet"

        cmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", cboU_PalletNo.Text))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        reader = cmd.ExecuteReader()
        While reader.Read()
            sqlStatus = reader.Item("sqlstatus")
            sqlMsg = reader.Item("sqlmsg").ToString
            Exit While
        End While
        reader.Close()
        HideWaitCursor()

        If sqlStatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & sqlStatus.ToString & vbCrLf & vbCrLf & sqlMsg, Me.Text)
        End If
        Return sqlStatus
    End Function

    ''' <summary>
    ''' Removes the U-tab carton from the U-tab pallet through
    ''' rf3_receipt_remove_carton_from_pallet. Failures are titled "Undo Receive Carton" instead of
    ''' using the form caption.
    ''' </summary>
    Private Function RF3_RECEIPT_REMOVE_CARTON_FROM_PALLET() As Integer
        Dim cmd As New SqlCommand
        Dim reader As SqlDataReader = Nothing

        TestConnection(cmd)
        ShowWaitCursor()

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_receipt_remove_carton_from_pallet"

        cmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", cboU_PalletNo.Text))
        cmd.Parameters.Add(New SqlParameter("@carton_no", txtU_CartonNo.Text))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))

        Dim sqlStatus As Integer = -888
        Dim sqlMsg As String = "No records found."

        ' An execution error becomes -999 with the server text. The reader is closed after the Try
        ' block whether or not it succeeded.
        Try
            reader = cmd.ExecuteReader()

            While reader.Read()
                sqlStatus = reader.Item("sqlstatus")
                sqlMsg = reader.Item("sqlmsg").ToString
                Exit While
            End While
        Catch ex As Exception
            sqlStatus = -999
            sqlMsg = "SQL Server error: " + ex.Message
        Finally
        End Try
        If reader IsNot Nothing Then
            reader.Close()
        End If
        HideWaitCursor()

        If sqlStatus < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & sqlStatus.ToString & vbCrLf & vbCrLf & sqlMsg, "Undo Receive Carton")
        End If

        Return sqlStatus
    End Function


#Region "          T Event Procedures           "

    ''' <summary>
    ''' Enter or Return on the pallet combo loads the pallet's info only when the text is non-empty
    ''' and differs from CurrentPalletNo, so rescanning the same pallet does not reload it. Focus
    ''' then moves to the item box in either case.
    ''' </summary>
    Private Sub cboT_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboT_PalletNo.KeyUp

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            If cboT_PalletNo.Text <> "" And cboT_PalletNo.Text <> CurrentPalletNo Then
                GetPalletInfo()
            End If

            SetFocusTextbox(txtT_ItemNo)
        End If

    End Sub

#End Region

    '-------------------------------------------------------
#End Region

End Class
