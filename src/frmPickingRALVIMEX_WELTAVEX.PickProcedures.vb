' Picking logic for this form. PickItem checks the header and scan fields and looks up the scanned
' serial, carton or storage pallet. It then posts the pick through SQL Server stored procedures,
' and each one returns a row with sqlstatus and sqlmsg. A negative status is a failure that the
' wrapper has already reported with a sound and a message box. Zero is an accepted pick, and a
' positive status is treated as the work order being fully picked. The wrappers read their inputs
' straight from the form controls and the user profile, so those controls must hold the current
' pick's values when a wrapper is called.
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary.clsUtility
Imports WMS_RF3.modProcParam

Partial Public Class frmPickingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when a required field is empty, a lookup or item check fails, or the procedure
    ''' returns a negative status, which includes a declined alternate prompt. Returns True for zero
    ''' or positive statuses. Checks run header first, then scan fields, so focus lands on the first
    ''' empty field.
    ''' </summary>
    Private Function PickItem() As Boolean

        ' Header fields sit on the first tab, so the tab is switched back before focusing the
        ' empty box.
        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", "Error!")
            TabControl1.SelectedIndex = 0
            SetFocusTextbox(txtH_Client)
            Return False
        End If

        If txtH_WONo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Work Order No must be specified.", "Error!")
            TabControl1.SelectedIndex = 0
            SetFocusTextbox(txtH_WONo)
            Return False
        End If

        If cboT_PackPalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Packing (Shipping) Pallet No must be specified.", "Error!")
            cboT_PackPalletNo.Focus()
            Return False
        End If

        If txtT_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified.", "Error!")
            SetFocusTextbox(txtT_ItemNo)
            Return False
        End If

        Dim nResult As Integer

        ' The radio buttons pick the scan unit. When neither serial nor carton is checked, the
        ' pallet path runs.
        If rbT_SerialNo.Checked Then

            If txtT_SerialNo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Serial No must be specified.", "Error!")
                SetFocusTextbox(txtT_SerialNo)
                Return False
            End If

            m_SerialInfo.Client = txtH_Client.Text
            m_SerialInfo.SerialNo = txtT_SerialNo.Text

            If m_SerialInfo.SerialExists = False Then
                Sound_Error()
                ErrorMsgBox("No such Serial No.", "Error!")
                SetFocusTextbox(txtT_SerialNo)
                Return False
            End If

            If m_SerialInfo.ItemNo <> txtT_ItemNo.Text Then
                Sound_Error()
                ErrorMsgBox("Serial " + m_SerialInfo.SerialNo + " is an " + _
                            m_SerialInfo.ItemNo + " item, and cannot be picked for item " + txtT_ItemNo.Text + ".", "Error!")
                SetFocusTextbox(txtT_SerialNo)
                Return False
            End If

            nResult = RF3_PICK_PICK_SERIAL()

            ' -9 from the serial pick means the serial is not assigned to this order. The user may
            ' retry it as an alternate. If they decline, nResult stays -9 and the pick is rejected
            ' below.
            If nResult = -9 Then
                If YesNoMsgBox("Serial " + txtT_SerialNo.Text + " is not assigned to pick order " + txtH_WONo.Text + "." + vbCrLf + vbCrLf + "Do you want to pick it as an alternate serial?", _
                               "Confirm") = MsgBoxResult.Yes Then
                    nResult = RF3_PICK_PICK_ALTERNATE_SERIAL()
                End If
            End If


            If nResult = 0 Then

                ' The open quantity is read before the decrement further down, so 1 here means
                ' this serial takes it to 0. For example, open 1 becomes 0 and the attention sound
                ' plays.
                If CDbl2(txtT_WOQtyOpen.Text) = 1 Then

                    Sound_Attention()

                End If
            End If

        ElseIf rbT_CartonNo.Checked Then

            If txtT_CartonNo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Carton No must be specified.", "Error!")
                SetFocusTextbox(txtT_CartonNo)
                Return False
            End If

            m_CartonInfo.Client = txtH_Client.Text
            m_CartonInfo.CartonNo = txtT_CartonNo.Text

            If m_CartonInfo.CartonExists = False Then
                Sound_Error()
                ErrorMsgBox("No such Carton No.", "Error!")
                SetFocusTextbox(txtT_CartonNo)
                Return False
            End If

            If m_CartonInfo.ItemNo <> txtT_ItemNo.Text Then
                Sound_Error()
                ErrorMsgBox("Carton " + m_CartonInfo.CartonNo + " contains item " + m_CartonInfo.ItemNo + " and cannot be picked for item " + txtT_ItemNo.Text + ".", "Error!")
                SetFocusTextbox(txtT_CartonNo)
                Return False
            End If

            ' The carton quantity used for checks, totals and history is the number of serials
            ' listed in the carton.
            txtT_CartonQty.Text = m_CartonInfo.SerialNoList.Count

            ' A carton is picked whole, so it is refused when it holds more serials than remain
            ' open. For example, 12 serials against 10 open is rejected, while 10 against 10
            ' passes.
            If CDbl2(txtT_CartonQty.Text) > CDbl2(txtT_WOQtyOpen.Text) Then
                Sound_Error()
                ErrorMsgBox("Carton " + txtT_CartonNo.Text + " contains " + txtT_CartonQty.Text + " serials when only " + txtT_WOQtyOpen.Text + " serials are required." + vbCrLf + vbCrLf + "Please select another carton, or pick by serial numbers.", "Error!")
                SetFocusTextbox(txtT_CartonNo)
                Return False
            End If


            nResult = RF3_PICK_PICK_CARTON()


            ' The carton wrapper has already shown its error box for -9 before this prompt
            ' appears. Declining leaves -9, so PickItem returns False.
            If nResult = -9 Then
                If YesNoMsgBox("Carton " + txtT_CartonNo.Text + " is not assigned to pick order " + txtH_WONo.Text + "." + vbCrLf + vbCrLf + "Do you want to pick it as an alternate carton?", _
                               "Confirm") = MsgBoxResult.Yes Then
                    nResult = RF3_PICK_PICK_ALTERNATE_CARTON()
                End If
            End If

            If nResult = 0 Then
                ' Equal values before the decrement mean this carton clears the open quantity, for
                ' example 6 open and 6 serials.
                If CDbl2(txtT_WOQtyOpen.Text) = CDbl2(txtT_CartonQty.Text) Then

                    Sound_Attention()

                End If
            End If

        Else

            If txtT_PalletNo.Text = "" Then
                Sound_Error()
                ErrorMsgBox("Storage Pallet No must be specified.", "Error!")
                SetFocusTextbox(txtT_PalletNo)
                Return False
            End If

            m_PalletInfo.ListProcessingMode = 65535
            m_PalletInfo.Client = txtH_Client.Text
            m_PalletInfo.PalletNo = txtT_PalletNo.Text
            ' The pallet quantity is the serial count over the whole pallet, checked against the
            ' open quantity just as for cartons.
            txtT_PalletQty.Text = m_PalletInfo.SerialNoList.Count.ToString

            If CDbl2(txtT_PalletQty.Text) > CDbl2(txtT_WOQtyOpen.Text) Then
                Sound_Error()
                ErrorMsgBox("Pallet " + txtT_PalletNo.Text + " contains " + txtT_PalletQty.Text + " serials when only " + txtT_WOQtyOpen.Text + " serials are required." + vbCrLf + vbCrLf + "Please select another pallet, or pick by serial numbers.", "Error!")
                SetFocusTextbox(txtT_PalletNo)
                Return False
            End If

            ' Every carton on the pallet must carry the scanned item. The loop stops at the first
            ' mismatch and leaves that carton and item in sThisCarton and sThisItemNo for the
            ' message. A pallet with no item cartons passes this check.
            Dim bGoodToPickPallet As Boolean = True
            Dim nCtr As Integer
            Dim nCount As Integer = m_PalletInfo.ItemCartonListCount
            Dim sThisCarton As String = ""
            Dim sThisItemNo As String = ""
            For nCtr = 0 To nCount - 1
                sThisCarton = m_PalletInfo.ItemCartonList(nCtr).CartonNo
                sThisItemNo = m_PalletInfo.ItemCartonList(nCtr).ItemNo
                If sThisItemNo <> txtT_ItemNo.Text Then
                    bGoodToPickPallet = False
                    Exit For
                End If
            Next

            If bGoodToPickPallet = False Then
                Sound_Error()
                ErrorMsgBox("Pallet " + m_PalletInfo.PalletNo + " contains carton " + sThisCarton + " which is of item " + sThisItemNo + " and cannot be picked under item " + txtT_ItemNo.Text + ".", "Error!")
                SetFocusTextbox(txtT_PalletNo)
                Return False
            End If

            nResult = RF3_PICK_PICK_PALLET()

            ' The pallet path uses -17, not -9, as its not-assigned status before offering the
            ' alternate procedure. The pallet wrapper has already shown the -17 error box by now.
            If nResult = -17 Then
                If YesNoMsgBox("Pallet " + txtT_PalletNo.Text + " is not assigned to pick order " + txtH_WONo.Text + "." + vbCrLf + vbCrLf + "Do you want to pick it as an alternate pallet?", _
                               "Confirm") = MsgBoxResult.Yes Then
                    nResult = RF3_PICK_PICK_ALTERNATE_PALLET()
                End If
            End If


            If nResult = 0 Then

                If CDbl2(txtT_WOQtyOpen.Text) = CDbl2(txtT_PalletQty.Text) Then
                    Sound_Attention()
                End If
            End If

        End If

        ' Zero and positive statuses both mean the pick was stored, so totals and the history row
        ' are applied before the completion check below.
        If nResult >= 0 Then

            ' Set after any pick the procedure accepted; the pallet picked onto is the one whose
            ' label prints once the order is complete.
            btabDetail_Dirty = True
            CurrentPalletNo = cboT_PackPalletNo.Text

            If rbT_SerialNo.Checked Then

                ' Totals are recomputed from the text boxes. For example, pack pallet 4 and open 3
                ' become 5 and 2 after one serial. Carton and pallet picks add and subtract their
                ' counted quantity instead.
                txtT_PackPalletQty.Text = CDbl2(txtT_PackPalletQty.Text) + 1
                txtT_WOQtyOpen.Text = CDbl2(txtT_WOQtyOpen.Text) - 1

            ElseIf rbT_CartonNo.Checked Then

                txtT_PackPalletQty.Text = CDbl2(txtT_PackPalletQty.Text) + CDbl2(txtT_CartonQty.Text)
                txtT_WOQtyOpen.Text = CDbl2(txtT_WOQtyOpen.Text) - CDbl2(txtT_CartonQty.Text)

            Else

                txtT_PackPalletQty.Text = CDbl2(txtT_PackPalletQty.Text) + CDbl2(txtT_PalletQty.Text)
                txtT_WOQtyOpen.Text = CDbl2(txtT_WOQtyOpen.Text) - CDbl2(txtT_PalletQty.Text)

            End If

            ' History row columns are sequence number, item, unit type, scanned number, quantity,
            ' work order, time and UOM.
            Dim liItem As New ListViewItem

            With liItem
                ' Rows are inserted at the top but numbered Count + 1, so the newest pick carries
                ' the highest number and appears first.
                .Text = lvwTH_Listview.Items.Count + 1
                .SubItems.Add(txtT_ItemNo.Text)

                If rbT_SerialNo.Checked Then
                    .SubItems.Add("SER")
                    .SubItems.Add(txtT_SerialNo.Text)
                    .SubItems.Add("1")
                ElseIf rbT_CartonNo.Checked Then
                    .SubItems.Add("CTN")
                    .SubItems.Add(txtT_CartonNo.Text)
                    .SubItems.Add(txtT_CartonQty.Text)
                Else
                    .SubItems.Add("PLT")
                    .SubItems.Add(txtT_PalletNo.Text)
                    .SubItems.Add(txtT_PalletQty.Text)
                End If

                .SubItems.Add(txtH_WONo.Text)
                .SubItems.Add(Date.Now.ToShortTimeString)
                .SubItems.Add(UOM)
            End With

            lvwTH_Listview.Items.Insert(0, liItem)

        End If

        ' A positive status is the completion signal. The current pack pallet is added once to
        ' PackPalletPrintedList, its label prints with PackPalletPrintCopies copies, and the user
        ' is told to close the work order.
        If nResult > 0 Then

            If CurrentPalletNo <> "" Then
                If Not PackPalletPrintedList.Contains(CurrentPalletNo) Then
                    PackPalletPrintedList.Add(CurrentPalletNo)
                End If
                PrintPackPalletLabel(CurrentPalletNo, PackPalletPrintCopies)
            End If

            Sound_PickCompleted()
            InfoMsgBox("All items picked." + vbCrLf + vbCrLf + vbCrLf + "Please close Work Order " + txtH_WONo.Text, "Success!")

        End If

        ' Scan fields are cleared only after an accepted pick, so a rejected scan stays on screen
        ' for correction. Focus then returns to the active mode's field either way.
        If nResult >= 0 Then
            txtT_SerialNo.Text = ""
            txtT_CartonNo.Text = ""
            txtT_CartonQty.Text = ""
            txtT_PalletNo.Text = ""
            txtT_PalletQty.Text = ""
        End If


        If rbT_SerialNo.Checked Then
            SetFocusTextbox(txtT_SerialNo)
        ElseIf rbT_CartonNo.Checked Then
            SetFocusTextbox(txtT_CartonNo)
        Else
            SetFocusTextbox(txtT_PalletNo)
        End If

        If nResult < 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Posts a whole-carton pick to the pack pallet and work order. Read is called once without
    ''' checking its result, so with no row the column access throws and the failure surfaces as
    ''' -999 with the exception text.
    ''' </summary>
    Private Function RF3_PICK_PICK_CARTON() As Integer

        Dim cmdSP As New SqlCommand
        Dim drSP As SqlDataReader = Nothing

        TestConnection(cmdSP)

        ShowWaitCursor()

        cmdSP.CommandType = CommandType.StoredProcedure
        cmdSP.CommandText = "rf3_pick_pick_carton"

        cmdSP.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdSP.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdSP.Parameters.Add(New SqlParameter("@pack_pallet_no", cboT_PackPalletNo.Text))
        cmdSP.Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))
        cmdSP.Parameters.Add(New SqlParameter("@carton_no", txtT_CartonNo.Text))

        Dim sMsg As String
        Dim nStatus As Integer

        Try

            ' Any exception from running the procedure or reading its columns becomes status -999
            ' instead of propagating.
            drSP = cmdSP.ExecuteReader
            drSP.Read()
            nStatus = drSP("sqlstatus")
            sMsg = drSP("sqlmsg").ToString

        Catch ex As Exception

            nStatus = -999
            sMsg = "SQL Server error: " + ex.Message

        End Try

        ' drSP stays Nothing when ExecuteReader itself throws, hence the check before Close.
        If drSP IsNot Nothing Then
            drSP.Close()
        End If

        HideWaitCursor()

        ' Each negative status is reported here, so callers only decide what to do next and do not
        ' show their own error box for it.
        If nStatus < 0 Then

            Sound_Error()
            ErrorMsgBox("Error : " + nStatus.ToString + vbCrLf + vbCrLf + sMsg, Me.Text)
            Return nStatus

        End If

        Return nStatus
    End Function

    ''' <summary>
    ''' Takes the same parameters as the carton pick but runs the alternate procedure. Starting from
    ''' -888 with "No records found." means an empty result set is reported as a failure instead of
    ''' throwing.
    ''' </summary>
    Private Function RF3_PICK_PICK_ALTERNATE_CARTON() As Integer

        Dim cmdSP As New SqlCommand
        Dim drSP As SqlDataReader = Nothing

        TestConnection(cmdSP)

        ShowWaitCursor()

        cmdSP.CommandType = CommandType.StoredProcedure
        cmdSP.CommandText = "rf3_pick_pick_alternate_carton"

        cmdSP.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdSP.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdSP.Parameters.Add(New SqlParameter("@pack_pallet_no", cboT_PackPalletNo.Text))
        cmdSP.Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))
        cmdSP.Parameters.Add(New SqlParameter("@carton_no", txtT_CartonNo.Text))

        Dim sMsg As String
        Dim nStatus As Integer

        nStatus = -888
        sMsg = "No records found."

        Try

            drSP = cmdSP.ExecuteReader

            ' Only the first row is used, because Exit While stops after it.
            While drSP.Read

                nStatus = drSP("sqlstatus")
                sMsg = drSP("sqlmsg").ToString
                Exit While

            End While

        Catch ex As Exception

            nStatus = -999
            sMsg = "SQL Server error: " + ex.Message

        End Try

        If drSP IsNot Nothing Then
            drSP.Close()
        End If

        HideWaitCursor()

        If nStatus < 0 Then

            Sound_Error()
            ErrorMsgBox("Error : " + nStatus.ToString + vbCrLf + vbCrLf + sMsg, Me.Text)
            Return nStatus

        End If

        Return nStatus
    End Function

    ''' <summary>
    ''' Closes the work order by client and work order number, with no pallet or scan values. It
    ''' follows the same single-row status handling and -999 mapping as the carton pick.
    ''' </summary>
    Private Function RF3_PICK_CLOSE_PICK_ORDER() As Integer

        Dim cmdSP As New SqlCommand
        Dim drSP As SqlDataReader = Nothing

        TestConnection(cmdSP)

        ShowWaitCursor()

        cmdSP.CommandType = CommandType.StoredProcedure
        cmdSP.CommandText = "rf3_pick_close_pick_order"

        cmdSP.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdSP.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdSP.Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))

        Dim sMsg As String
        Dim nStatus As Integer

        Try

            drSP = cmdSP.ExecuteReader
            drSP.Read()
            nStatus = drSP("sqlstatus")
            sMsg = drSP("sqlmsg").ToString

        Catch ex As Exception

            nStatus = -999
            sMsg = "SQL Server error: " + ex.Message

        End Try

        If drSP IsNot Nothing Then
            drSP.Close()
        End If

        HideWaitCursor()

        If nStatus < 0 Then

            Sound_Error()
            ErrorMsgBox("Error : " + nStatus.ToString + vbCrLf + vbCrLf + sMsg, Me.Text)
            Return nStatus

        End If

        Return nStatus
    End Function

    ''' <summary>
    ''' Runs the uncompleted-order close procedure with the same three parameters and the same
    ''' status handling as the normal close.
    ''' </summary>
    Private Function RF3_PICK_CLOSE_UNCOMPLETED_PICK_ORDER() As Integer

        Dim cmdSP As New SqlCommand
        Dim drSP As SqlDataReader = Nothing

        TestConnection(cmdSP)

        ShowWaitCursor()

        cmdSP.CommandType = CommandType.StoredProcedure
        cmdSP.CommandText = "rf3_pick_close_uncompleted_pick_order"

        cmdSP.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdSP.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdSP.Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))

        Dim sMsg As String
        Dim nStatus As Integer

        Try

            drSP = cmdSP.ExecuteReader
            drSP.Read()
            nStatus = drSP("sqlstatus")
            sMsg = drSP("sqlmsg").ToString

        Catch ex As Exception

            nStatus = -999
            sMsg = "SQL Server error: " + ex.Message

        End Try

        If drSP IsNot Nothing Then
            drSP.Close()
        End If

        HideWaitCursor()

        If nStatus < 0 Then

            Sound_Error()
            ErrorMsgBox("Error : " + nStatus.ToString + vbCrLf + vbCrLf + sMsg, Me.Text)
            Return nStatus

        End If

        Return nStatus
    End Function

    ''' <summary>
    ''' Posts a whole storage pallet to the pack pallet. PickItem treats -17 from here as not
    ''' assigned, and the -888 default covers an empty result.
    ''' </summary>
    Private Function RF3_PICK_PICK_PALLET() As Integer

        Dim cmdSP As New SqlCommand
        Dim drSP As SqlDataReader = Nothing

        TestConnection(cmdSP)

        ShowWaitCursor()

        cmdSP.CommandType = CommandType.StoredProcedure
        cmdSP.CommandText = "rf3_pick_pick_pallet"

        cmdSP.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdSP.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdSP.Parameters.Add(New SqlParameter("@pack_pallet_no", cboT_PackPalletNo.Text))
        cmdSP.Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))
        cmdSP.Parameters.Add(New SqlParameter("@pallet_no", txtT_PalletNo.Text))

        Dim sMsg As String
        Dim nStatus As Integer

        nStatus = -888
        sMsg = "No records found."

        Try

            drSP = cmdSP.ExecuteReader

            While drSP.Read

                nStatus = drSP("sqlstatus")
                sMsg = drSP("sqlmsg").ToString
                Exit While

            End While

        Catch ex As Exception

            nStatus = -999
            sMsg = "SQL Server error: " + ex.Message

        End Try

        If drSP IsNot Nothing Then
            drSP.Close()
        End If

        HideWaitCursor()

        If nStatus < 0 Then

            Sound_Error()
            ErrorMsgBox("Error : " + nStatus.ToString + vbCrLf + vbCrLf + sMsg, Me.Text)
            Return nStatus

        End If

        Return nStatus
    End Function

    ''' <summary>
    ''' Called from PickItem after the user confirms a -17 from the pallet pick. It uses the same
    ''' parameters and -888 default as the pallet pick.
    ''' </summary>
    Private Function RF3_PICK_PICK_ALTERNATE_PALLET() As Integer

        Dim cmdSP As New SqlCommand
        Dim drSP As SqlDataReader = Nothing

        TestConnection(cmdSP)

        ShowWaitCursor()

        cmdSP.CommandType = CommandType.StoredProcedure
        cmdSP.CommandText = "rf3_pick_pick_alternate_pallet"

        cmdSP.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmdSP.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdSP.Parameters.Add(New SqlParameter("@pack_pallet_no", cboT_PackPalletNo.Text))
        cmdSP.Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))
        cmdSP.Parameters.Add(New SqlParameter("@pallet_no", txtT_PalletNo.Text))

        Dim sMsg As String
        Dim nStatus As Integer

        nStatus = -888
        sMsg = "No records found."

        Try

            drSP = cmdSP.ExecuteReader

            While drSP.Read

                nStatus = drSP("sqlstatus")
                sMsg = drSP("sqlmsg").ToString
                Exit While

            End While

        Catch ex As Exception

            nStatus = -999
            sMsg = "SQL Server error: " + ex.Message

        End Try

        If drSP IsNot Nothing Then
            drSP.Close()
        End If

        HideWaitCursor()

        If nStatus < 0 Then

            Sound_Error()
            ErrorMsgBox("Error : " + nStatus.ToString + vbCrLf + vbCrLf + sMsg, Me.Text)
            Return nStatus

        End If

        Return nStatus
    End Function

    Private Function RF3_PICK_UNPICK_SERIAL() As Integer

        Sound_Error()
        ErrorMsgBox("Under development!", Me.Text)
        Return -1

    End Function
End Class
