' Posts the serial numbers scanned on the receiving form's timescan page to the current receipt.
' TS_PostTrx_Processing picks or allocates a receiving record number and sends each listed serial
' to the rf3_receipt_add_serial stored procedure. It then drops the accepted serials from the list
' and adds the resulting quantity to the pallet through RF3A_RECEIPT_ADD_ITEM_TO_PALLET. On
' success it decodes completion flags from the pallet result into form-level state, refreshes the
' location and pallet list, and clears the item entry fields for the next scan.
Imports WMS_RF3_ControlLibrary

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Global Variables"

#Region "Controls Declaration"

#End Region

#Region "Form Level Variables"

#End Region
#End Region

#Region "Timescan Processing"

    ''' <summary>
    ''' Reads the form's header, item and attribute boxes directly, so they must hold the current
    ''' receipt and item when it is called. It returns 0 both for an empty serial list and for a
    ''' full success, and a nonzero code when a serial or pallet step fails.
    ''' </summary>
    Private Function TS_PostTrx_Processing() As Integer

        ' Receiving record number shared by every serial in this batch and by the later pallet
        ' add.
        Dim REC_NUM As Long
        Dim lv As ListViewItem
        Dim sSerialNum As String
        Dim sMsg As String
        Dim iNumReceived As Integer
        Dim bErrorOccurred As Boolean
        Dim bComplete As Boolean
        Dim iRtnValue As Integer
        Dim iPalletRtnValue As Integer
        Dim iLastReceiptLine As Integer
        Dim i As Integer
        Dim cmdSerialAdd As SqlClient.SqlCommand
        Dim rdoSerialAdd As SqlClient.SqlDataReader
        Dim sLotNo As String

        Dim iStartIndex As Integer
        Dim iEndIndex As Integer

        ' Are there serials recorded ?
        If (lvwTS_Listview.Items.Count = 0) Then
            ' No Serial recorded, return ZERO
            Return 0
        End If

        ' Get the next Rec No
        ShowWaitCursor()

        ' Get last receipt line
        iLastReceiptLine = SP_RF3_RECEIPT_GET_LAST_RECEIPT_DETAIL_LINE(txtH_Client.Text, txtH_ReceiptNo.Text)
        iLastReceiptLine = iLastReceiptLine + 1

        ' In the lookup below, attributes whose boxes are disabled are sent as null strings,
        ' 1/1/1900 dates or zeros, so only attributes in use on this form decide whether an
        ' existing record number matches.
        sMsg = ""

        ' check the existence of the RECNUM on another PALLET.  
        ' The compatibility checks are: WH, ITEM NO, RECEIPT NO and GRADE
        iRtnValue = SP_RF3A_GET_COMPATIBLE_RECNUM(txtH_Client.Text, txtTQ_ItemNo.Text, txtH_ReceiptNo.Text, txtTQ_Grade.Text, sMsg, REC_NUM, _
            IIf(txtA1_LotNo.Enabled = True, txtA1_LotNo.Text, vbNullString), _
            IIf(txtA1_BatchNo.Enabled = True, txtA1_BatchNo.Text, vbNullString),
            IIf(txtA2_Supplier.Enabled = True, txtA2_Supplier.Text, vbNullString),
            IIf(txtA2_Owner.Enabled = True, txtA2_Owner.Text, vbNullString),
            IIf(txtA1_ItemSize.Enabled = True, txtA1_ItemSize.Text, vbNullString),
            IIf(txtA1_ItemColor.Enabled = True, txtA1_ItemColor.Text, vbNullString),
            IIf(txtA1_ItemClass.Enabled = True, txtA1_ItemClass.Text, vbNullString),
            #1/1/1900#,
            IIf(txtA1_ExpiryDate.Enabled = True, txtA1_ExpiryDate.DateValue, #1/1/1900#),
            IIf(txtA1_MfgDate.Enabled = True, txtA1_MfgDate.DateValue, #1/1/1900#),
            Nothing,
            IIf(txtA1_CountryOrigin.Enabled = True, txtA1_CountryOrigin.Text, vbNullString),
            IIf(txtA2_PPQPacking.Enabled = True, txtA2_PPQPacking.Text, vbNullString),
            IIf(txtA2_PPQQty.Enabled = True, txtA2_PPQQty.DecimalValue, 0),
            IIf(txtA2_CatchWeight.Enabled = True, txtA2_CatchWeight.DecimalValue, 0),
            0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
            IIf(txtA2_ItemHeight.Enabled = True, txtA2_ItemHeight.DecimalValue, 0),
            IIf(txtA2_ItemWidth.Enabled = True, txtA2_ItemWidth.DecimalValue, 0),
            IIf(txtA2_ItemDepth.Enabled = True, txtA2_ItemDepth.DecimalValue, 0),
            IIf(txtA2_ItemWeight.Enabled = True, txtA2_ItemWeight.DecimalValue, 0))

        ' A negative result means no compatible record number was found, so a fresh one is taken;
        ' otherwise REC_NUM keeps the value from the lookup and this batch joins that existing
        ' record.
        If iRtnValue < 0 Then
            ' Considered as new pallet/rec num
            REC_NUM = SP_NEXT_REC_NUM()
        Else
            ' Inherit the existing RECNUM
        End If

        ' Perform Database Add by first adding the master carton
        cmdSerialAdd = New SqlClient.SqlCommand
        ' Starts as Nothing so the null check in the Finally block below still holds if no reader
        ' was ever opened.
        rdoSerialAdd = Nothing
        TestConnection(cmdSerialAdd)

        iNumReceived = 0
        bErrorOccurred = False
        ' Zero is the success result; nothing on the success path overwrites it, so the final
        ' Return hands back 0.
        TS_PostTrx_Processing = 0

        ' Add serials to new receipt
        With cmdSerialAdd
            ' One command object is reused for every serial; only @serial_no changes per
            ' iteration, and all other parameters stay fixed for the batch.
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_receipt_add_serial"

            ' Add Parameters
            .Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlClient.SqlParameter("@receipt_no", txtH_ReceiptNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@receipt_line_no", iLastReceiptLine))
            .Parameters.Add(New SqlClient.SqlParameter("@item_no", txtTQ_ItemNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@pallet_no", cboTQ_PalletNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@carton_no", txtTS_CartonNo.Text))
            .Parameters.Add(New SqlClient.SqlParameter("@serial_no", ""))
            .Parameters.Add(New SqlClient.SqlParameter("@rec_num", REC_NUM))
            .Parameters.Add(New SqlClient.SqlParameter("@supplier", txtH_Supplier.Text))

            ' ADO.NET fills return and output parameters only after the reader is closed, which is
            ' why the loop closes the reader before reading this value.
            .Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        End With

        ' Go thru item by item and record the serials and lot
        iStartIndex = -1
        ' A failure on one serial does not stop the loop, so later serials are still tried.
        For Each lv In lvwTS_Listview.Items
            iStartIndex = iStartIndex + 1
            ' Get the Serial No
            sSerialNum = lv.SubItems(0).Text

            ' Rows with a blank serial are skipped here, yet the cleanup below still removes them
            ' because their text is empty.
            If sSerialNum <> "" Then
                ' Add serial to receipt
                cmdSerialAdd.Parameters("@serial_no").Value = sSerialNum

                ' Execute sproc and get values
                Try
                    ' Failures from ExecuteReader get their own codes, -996 for SQL errors and
                    ' -997 for anything else, and jump straight to the result check.
                    rdoSerialAdd = cmdSerialAdd.ExecuteReader()
                Catch objSQLExcept As SqlClient.SqlException
                    iRtnValue = -996
                    sMsg = ExceptionMessage("SQL Exception", objSQLExcept, cmdSerialAdd)
                    GoTo CheckError
                Catch objExcept As Exception
                    iRtnValue = -997
                    sMsg = ExceptionMessage("Timeout Error", objExcept)
                    GoTo CheckError
                End Try

                Try
                    ' Read the record
                    While rdoSerialAdd.Read()
                        ' Only the first row's sqlmsg is kept.
                        sMsg = rdoSerialAdd.Item("sqlmsg").ToString()
                        Exit While
                    End While

                    rdoSerialAdd.Close()

                    iRtnValue = cmdSerialAdd.Parameters("RETURN_VALUE").Value

                Catch objSQLExcept As SqlClient.SqlException
                    ' Failures while reading the result are coded -999 for SQL and -998 otherwise,
                    ' distinct from the execute-time codes.
                    iRtnValue = -999
                    sMsg = ExceptionMessage("SQL Exception", objSQLExcept, cmdSerialAdd)

                Catch objExcept As Exception
                    iRtnValue = -998
                    sMsg = ExceptionMessage("Visual Basic error", objExcept)

                Finally
                    ' Closes the reader even when reading throws, so the shared command can run
                    ' again for the next serial.
                    If rdoSerialAdd IsNot Nothing AndAlso Not rdoSerialAdd.IsClosed Then
                        rdoSerialAdd.Close()
                    End If

                End Try

CheckError:
                ' Any negative code, from the procedure or from the catch blocks, marks the batch
                ' as partly failed and leaves that serial in the list for another attempt.
                If iRtnValue < 0 Then
                    bErrorOccurred = True
                Else
                    ' Count number of items received
                    iNumReceived = iNumReceived + 1

                    ' Remove serial from list after successful added
                    lv.Text = ""
                    ' Blanking the text marks the row for removal below, because removing it here
                    ' would alter the collection the For Each is walking.
                    lv.SubItems(0).Text = ""

                    ' Remove Serial
                    txtTS_ScanQtyTotal.Text = CInt2(txtTS_ScanQtyTotal.Text) - 1

                End If

            End If

        Next

        ' Clean up listview
        iEndIndex = lvwTS_Listview.Items.Count

        If iEndIndex > 0 Then
            ' Walking backwards keeps the indexes of rows not yet visited valid; e.g. with rows 0
            ' to 3 where 1 and 3 are blank, removing 3 and then 1 never shifts a row still to be
            ' checked.
            For i = (iEndIndex - 1) To 0 Step -1
                If lvwTS_Listview.Items.Item(i).Text = "" Then
                    lvwTS_Listview.Items.RemoveAt(i)
                End If
            Next
        End If

        ' A zero serials-per-unit count is treated as 1, so each serial then counts as one unit
        ' instead of the division by zero giving a non-numeric quantity.
        If m_ProductInfo.NumSerial = 0 Then
            m_ProductInfo.NumSerial = 1
        End If

        ' Set the qty textbox
        txtTQ_Qty.Text = Int(iNumReceived / m_ProductInfo.NumSerial)

        ' The quantity just set counts whole units only: 7 serials at 3 per unit gives Int(2.33) =
        ' 2.
        HideWaitCursor()

        ' With a carton number present and an empty lot box, the carton number stands in as the
        ' lot for the pallet add and is cleared again afterwards; sLotNo keeps a lot the user
        ' typed so that lot is left in place.
        sLotNo = ""
        If txtTS_CartonNo.Text <> "" Then
            If txtA1_LotNo.Text = "" Then
                txtA1_LotNo.Text = txtTS_CartonNo.Text
            Else
                sLotNo = txtA1_LotNo.Text
            End If
        End If

        ' Perform Database Add by first adding the items that met the master carton
        ' Add items who matches the master cartons that can be added
        iPalletRtnValue = 0
        ' The pallet is updated only when at least one serial was accepted; otherwise
        ' iPalletRtnValue stays 0.
        If iNumReceived > 0 Then
            iPalletRtnValue = RF3A_RECEIPT_ADD_ITEM_TO_PALLET(REC_NUM, False, True, False)
        End If
        ' A -20 result leads to an over-receipt prompt. Yes repeats the add with the first flag
        ' set to True, while No leaves -20 in place to be returned below.
        If (iPalletRtnValue = -20) Then
            ' Ask the user if they still want to continue
            If (YesNoMsgBox("Do you still want to receive the excess qty of " & txtTQ_Qty.Text & " " & txtTQ_UOM.Text & " anyway?", "Confirm Over Receipt", 1) = MsgBoxResult.Yes) = True Then
                ' Yes
                iPalletRtnValue = RF3A_RECEIPT_ADD_ITEM_TO_PALLET(REC_NUM, True, True, False)
            End If
        End If
        If txtTS_CartonNo.Text <> "" Then
            If sLotNo = "" Then
                ' Reset the lot no back to ""
                txtA1_LotNo.Text = ""
            End If
        End If

CheckDatabaseAdd:
        ' A negative pallet result is returned before the serial-error handling, so no serial
        ' error message is shown in that case.
        If iPalletRtnValue < 0 Then
            TS_PostTrx_Processing = iPalletRtnValue
            Exit Function
        End If

        If bErrorOccurred = True Then
            Sound_Error()

            If iNumReceived = 0 Then
                ErrorMsgBox("No serials can be recorded.", Me.Text)
            Else
                ErrorMsgBox("Some serials cannot be recorded. Only the qty of recorded serials (" & iNumReceived & ") have been checked in.", Me.Text)
            End If

            ' iRtnValue holds the code of the last serial tried, so the returned code comes from
            ' that serial, with -1 used when it is zero.
            If iRtnValue <> 0 Then
                TS_PostTrx_Processing = iRtnValue
            Else
                TS_PostTrx_Processing = -1
            End If

            Exit Function
        End If

        ' Check if ASN is completed
        bComplete = IIf((iPalletRtnValue And 1) = 1, True, False)
        ' The pallet result packs flags into decimal digits: the low bit sets bComplete, then tens
        ' means ASN, hundreds PO line and thousands PO complete; e.g. 1101 gives bComplete, no
        ' ASN, and PO line and PO both complete.
        m_bASNCompleted = IIf(((iPalletRtnValue \ 10) Mod 10) = 1, True, False)
        m_bPOLineCompleted = IIf(((iPalletRtnValue \ 100) Mod 10) = 1, True, False)
        m_bPOCompleted = IIf(((iPalletRtnValue \ 1000) Mod 10) = 1, True, False)

        ' Get New Location
        If m_ClientInfo.ReceiptPalletFindLocationAtStartFlag = "Y" Then
            ' Only if flag is set to Y and the location is blank
            If bComplete = False Or txtTQ_Location.Text = "" Then
                ' Reached when the client flag is Y and either bComplete is false or no location
                ' is shown yet.
                Dim sSuggested_Location As String
                Dim sPallet_flag As String
                Dim sLocation_Enabled As String

                ' Get suggested location when the ASN is incomplete.
                ' A location will still returned even when the ASN has been completed
                sSuggested_Location = ""
                sPallet_flag = ""
                sLocation_Enabled = ""
                txtTQ_Location.Text = ""

                ' Get Item Maintenance product info
                modSQL2K.SP_RF3_RECEIPT_GET_ITEM_PUTAWAY_LOCATION(txtH_Client.Text, txtTQ_ItemNo.Text, chkTQ_BondedStatus.Checked, sPallet_flag, sLocation_Enabled, sSuggested_Location)

                ' The location box is filled from sLocation_Enabled, not from sSuggested_Location,
                ' and stays blank if that comes back empty.
                txtTQ_Location.Text = sLocation_Enabled

            End If
        End If

        ' Check the Auto ASN Add Flag
        If m_ReceiptHeader.ASNFlag = "Y" Then
            m_btabDetail_Dirty = True
        End If

        CurrentPalletItemCount += 1

        ' Add Pallet to combobox if pallet not previously exists
        If cboTQ_PalletNo.Items.Contains(cboTQ_PalletNo.Text) = False Then
            ' A new pallet number goes to the top of the list and the unclosed-pallet view is
            ' refreshed, while an existing number is not added twice.
            cboTQ_PalletNo.Items.Insert(0, cboTQ_PalletNo.Text)
            TQ_RefreshUnclosePallets()
        End If

        ' Clear Item No
        txtTQ_ItemNo.Text = ""

        ' Clear Find Item button
        btnTQ_Serial.Visible = False

        ' The entry fields and all four attribute pages are cleared so the next item starts fresh;
        ' posted rows are already gone from the serial list.
        txtTQ_ItemDescription.Text = ""
        lblTQ_ASNUOM.Text = ""
        txtTQ_ASNQty.Text = ""
        txtTQ_Grade.Text = ""
        txtTQ_UOM.Text = ""
        txtTQ_Qty.Text = ""

        ClearAttr1Page()
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()

        ' Check if All records have been processed
        If (m_bASNCompleted = True) Or (m_bPOLineCompleted = True) Or (m_bPOCompleted = True) Then
            ' PO completion outranks PO line, which outranks ASN, so only one message is shown
            ' even when several flags are set.
            If m_bPOCompleted = True Then
                Sound_OK()
                InfoMsgBox("PO order completed! Please Close Pallet.", Me.Text)
            ElseIf m_bPOLineCompleted = True Then
                Sound_OK()
                InfoMsgBox("PO line completed! Please Close Pallet.", Me.Text)
            Else
                Sound_ReceiptCompleted()
                InfoMsgBox("ASN completed! Please Close Pallet.", Me.Text)
            End If
        End If

        ' Reached only on full success, so this returns the 0 set before the loop.
        Return TS_PostTrx_Processing

    End Function

#End Region

End Class
