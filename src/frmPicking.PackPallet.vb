' Handles the pack-pallet steps of the picking form. It closes an uncompleted pick order through a
' stored procedure, shows a pallet's contents in a popup, creates a new pallet number, prints
' pallet labels and processes Enter in the pallet-number combo boxes. The button and key handlers
' are each shared by several tabs and choose their tab-specific controls by the sender's Name.
' m_LastPackedPallet is shared state: the KeyUp handler compares it with the scanned pallet, and
' the two refresh routines reset it, so a tab's entry fields are cleared only when the pallet
' changes.
Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "RF3_PICK_CLOSE_UNCOMPLETED_PICK_ORDER"
    ''' <summary>
    ''' Runs the close procedure for the header client and work order and reads only the first
    ''' result row's sqlstatus and sqlmsg. Failures are mapped to fixed codes: -996 and -997 when
    ''' execution fails, -999 and -998 when reading fails. Any negative result beeps and shows
    ''' "Error : code" with the message, but the code is returned either way.
    ''' </summary>
    Private Function RF3_PICK_CLOSE_UNCOMPLETED_PICK_ORDER() As Integer

        Dim sp As New SqlCommand
        Dim reader As SqlDataReader = Nothing
        Dim RV As Integer

        TestConnection(sp)

        ShowWaitCursor()
        sp.CommandType = CommandType.StoredProcedure
        sp.CommandText = "rf3_pick_close_uncompleted_pick_order"

        sp.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        sp.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        sp.Parameters.Add(New SqlParameter("@wo_no", txtH_WONo.Text))

        Dim message As String
        ' Stays -888 with "No records found." when the procedure returns no rows, so the caller
        ' still receives a negative result.
        RV = -888
        message = "No records found."

        Try
            reader = sp.ExecuteReader
        Catch sqlEx As SqlException
            RV = -996
            message = ExceptionMessage("SQL Exception", sqlEx, sp)
            ' The jump skips the read block, whose reader would still be Nothing, but still
            ' reaches the code that hides the wait cursor.
            GoTo Finish
        Catch ex As Exception
            RV = -997
            ' Every non-SQL exception from ExecuteReader is reported under the "Timeout Error"
            ' label.
            message = ExceptionMessage("Timeout Error", ex, sp)
            GoTo Finish
        End Try

        Try
            ' Only the first row counts, because Exit Do leaves after one row.
            Do While reader.Read

                RV = reader("sqlstatus")
                message = reader("sqlmsg").ToString
                Exit Do

            Loop

            reader.Close()

        Catch sqlEx As SqlException
            RV = -999
            message = ExceptionMessage("SQL Exception", sqlEx, sp)
        Catch ex As Exception
            RV = -998
            message = ExceptionMessage("Visual Basic error", ex)
        Finally
            ' Also closes the reader when Read or a conversion throws, so the reader is not left
            ' open on the error paths.
            If reader IsNot Nothing Then reader.Close()
        End Try

Finish:
        HideWaitCursor()

        ' Example: a sqlstatus of 0 returns 0 silently. A result of -996 beeps and shows "Error :
        ' -996", two newlines, then the exception text.
        If RV < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & RV.ToString + ControlChars.NewLine + ControlChars.NewLine + message, Me.Text)
            Return RV
        Else
            Return RV
        End If
    End Function
#End Region


#Region "btnTHB_ViewPallet_Click"
    ''' <summary>
    ''' Shared by four tabs. The sender's Name decides which pallet combo is checked and which
    ''' control and flag go to the popup. The Name is stored in m_LastActiveControlName before the
    ''' checks, so it changes even when validation fails.
    ''' </summary>
    Private Sub btnTHB_ViewPallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnTHB_ViewPallet.Click, btnTQ_ViewPallet.Click, btnTSK_ViewPallet.Click, btnTIS_ViewPallet.Click

        ' Assumes the sender is a Button; any other sender type would fail this cast.
        m_LastActiveControlName = CType(sender, Button).Name

        Select Case m_LastActiveControlName

            Case "btnTIS_ViewPallet"
                ' An empty pallet number beeps, shows the message, returns focus to that combo and
                ' opens no popup.
                If cboTIS_PackPalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTIS_PackPalletNo.Focus()
                    Return
                Else
                    g_frmPopup.PopupPackPalletItemStandard(Me, txtTIS_Location, txtH_Client.Text, cboTIS_PackPalletNo.Text, False)
                End If

            Case "btnTSK_ViewPallet"
                If cboTSK_PackPalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTSK_PackPalletNo.Focus()
                    Return
                Else
                    g_frmPopup.PopupPackPalletItemStandard(Me, txtTSK_Location, txtH_Client.Text, cboTSK_PackPalletNo.Text, False)
                End If

            Case "btnTQ_ViewPallet"
                If cboTQ_PackPalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTQ_PackPalletNo.Focus()
                    Return
                Else
                    ' The TQ tab is the only one that passes True and its item-number textbox. The
                    ' TIS and TSK tabs pass their location textbox, and THB passes its item-number
                    ' textbox.
                    g_frmPopup.PopupPackPalletItemStandard(Me, txtTQ_ItemNo, txtH_Client.Text, cboTQ_PackPalletNo.Text, True)
                End If

            Case "btnTHB_ViewPallet"
                If cboTHB_PackPalletNo.Text = "" Then
                    Sound_Error()
                    ErrorMsgBox("Pallet No must be specified.", Me.Text)
                    cboTHB_PackPalletNo.Focus()
                    Return
                Else
                    g_frmPopup.PopupPackPalletItemStandard(Me, txtTHB_ItemNo, txtH_Client.Text, cboTHB_PackPalletNo.Text, False)
                End If

        End Select

    End Sub
#End Region

#Region "btnTHB_NewPallet_Click"
    Private Sub btnTHB_NewPallet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTHB_NewPallet.Click, btnTQ_NewPallet.Click, btnTSK_NewPallet.Click, btnTIS_NewPallet.Click

        NewPackPalletNo(sender)

    End Sub


    ''' <summary>
    ''' The header client must be filled in first. When it is, a new pallet number is requested for
    ''' that client with an empty second argument, kept in m_CurrentPalletNo, written into the
    ''' pallet combo of the sender's tab, and focus then moves to that tab's next field.
    ''' </summary>
    Private Sub NewPackPalletNo(ByRef sender As Object)

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Pallet No")
            ' The current tab is saved as the previous page before jumping to page 0, where the
            ' client textbox is focused.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            txtH_Client.Focus()
            Exit Sub
        End If


        m_CurrentPalletNo = SP_RF3_GET_NEW_PALLET_NO(txtH_Client.Text, "")

        Select Case (CType(sender, Button).Name)

            Case "btnTHB_NewPallet"
                cboTHB_PackPalletNo.Text = m_CurrentPalletNo
                SetFocusTextbox(txtTHB_CartonNo, False)

            Case "btnTIS_NewPallet"
                cboTIS_PackPalletNo.Text = m_CurrentPalletNo

                'Check which textbox is next enabled after the Pallet textbox
                If txtTIS_Location.Text = "" Then
                    ' Example: location filled, pallet number filled and Panel_TIS enabled gives
                    ' focus to the item number. With the panel disabled, focus goes to the
                    ' pallet-number textbox instead.
                    SetFocusTextbox(txtTIS_Location, False)
                Else
                    If txtTIS_PalletNo.Text = "" Then
                        SetFocusTextbox(txtTIS_PalletNo, False)
                    Else
                        If Panel_TIS.Enabled Then
                            SetFocusTextbox(txtTIS_ItemNo, False)
                        Else
                            SetFocusTextbox(txtTIS_PalletNo, False)
                        End If
                    End If
                End If

            Case "btnTSK_NewPallet"
                cboTSK_PackPalletNo.Text = m_CurrentPalletNo

                'Check which textbox is next enabled after the Pallet textbox
                If txtTSK_Location.Text = "" Then
                    SetFocusTextbox(txtTSK_Location, False)
                Else
                    If txtTSK_PalletNo.Text = "" Then
                        SetFocusTextbox(txtTSK_PalletNo, False)
                    Else
                        If Panel_TSK.Enabled Then
                            SetFocusTextbox(txtTSK_SkuNo, False)
                        Else
                            SetFocusTextbox(txtTSK_PalletNo, False)
                        End If

                    End If
                End If

            Case "btnTQ_NewPallet"
                cboTQ_PackPalletNo.Text = m_CurrentPalletNo
                'Check which textbox is next enabled after the Pallet textbox
                If txtTQ_ItemNo.Text = "" Then
                    SetFocusTextbox(txtTQ_ItemNo, False)
                Else

                    If txtTQ_Location.Text = "" Then
                        SetFocusTextbox(txtTQ_Location, False)
                    Else

                        SetFocusTextbox(txtTQ_Qty, False)
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Prints nothing when m_PalletLabelName is empty. The Zebra path passes only the copy count
    ''' and pallet number. The queue path passes the label name, the pallet number, nine Nothing
    ''' arguments and m_PalletLabelMode.
    ''' </summary>
    Private Sub PrintPackPalletLabel(ByVal InPackPalletNo As String, Optional ByVal InNoOfCopies As Integer = 1)

        If m_PalletLabelName <> "" Then

            If g_ZebraNetbridgePrinting = True Then
                SP_RF3_PRINT_ZEBRA_DESPATCH_PALLET(InNoOfCopies, InPackPalletNo)
            Else
                SP_RF_PRINT_QUEUE(InNoOfCopies, m_PalletLabelName, _
                                                InPackPalletNo, _
                                                Nothing, _
                                                Nothing, _
                                                Nothing, _
                                                Nothing, _
                                                Nothing, _
                                                Nothing, _
                                                Nothing, _
                                                Nothing, _
                                                Nothing, _
                                                m_PalletLabelMode)
            End If
        End If

    End Sub

#End Region
#Region "cboTHB_PackPalletNo_KeyUp"
    ''' <summary>
    ''' Handles Enter only, and only for the THB and TQ pallet combos. The text first goes through
    ''' ProcessText2 and the data-identifier check, then through optional GS1-128 parsing. The tab
    ''' is refreshed only for a pallet number different from the last one, and focus then moves to
    ''' that tab's next field.
    ''' </summary>
    Private Sub cboTHB_PackPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles cboTHB_PackPalletNo.KeyUp, cboTQ_PackPalletNo.KeyUp

        If e.KeyCode = Keys.Enter Then
            ProcessText2(CType(sender, CSComboBox))

            Select Case CType(sender, ComboBox).Name

                Case "cboTQ_PackPalletNo"
                    ' When DI_ProcessText returns False, the message names the client's pallet
                    ' data identifier, focus returns to the combo and processing stops.
                    If DI_ProcessText(cboTQ_PackPalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
                        Sound_Error()
                        ErrorMsgBox("""" & cboTQ_PackPalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                        SetFocusComboBox(cboTQ_PackPalletNo, False)
                        Exit Sub
                    Else
                        ' The emptiness check comes after DI processing, so it tests the processed
                        ' text rather than the raw keystrokes.
                        If cboTQ_PackPalletNo.Text = "" Then Exit Sub

                        ' UpdatePalletNoComboBox may replace the combo text, so the comparison
                        ' below uses the parsed value.
                        If clsGS1_128.ProcessingEnabled Then
                            clsGS1_128.Parse(cboTQ_PackPalletNo.Text)
                            clsGS1_128.UpdatePalletNoComboBox(cboTQ_PackPalletNo)
                        End If

                        ' Example: if m_LastPackedPallet is "P1", scanning "P1" again keeps the
                        ' entered fields. Scanning "P2" clears them and records "P2".
                        If cboTQ_PackPalletNo.Text <> m_LastPackedPallet Then
                            TQ_PackPalletRefresh()
                        End If

                        SetFocusTextbox(txtTQ_ItemNo, False)

                    End If


                Case "cboTHB_PackPalletNo"
                    If DI_ProcessText(cboTHB_PackPalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
                        Sound_Error()
                        ErrorMsgBox("""" & cboTHB_PackPalletNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
                        SetFocusComboBox(cboTHB_PackPalletNo, False)
                        Exit Sub

                    Else
                        If cboTHB_PackPalletNo.Text = "" Then Exit Sub

                        If clsGS1_128.ProcessingEnabled Then
                            clsGS1_128.Parse(cboTHB_PackPalletNo.Text)
                            clsGS1_128.UpdatePalletNoComboBox(cboTHB_PackPalletNo)
                        End If

                        ' The text is checked again here, after GS1 parsing may have changed it.
                        If cboTHB_PackPalletNo.Text <> "" Then

                            If cboTHB_PackPalletNo.Text <> m_LastPackedPallet Then
                                THB_PackPalletRefresh()
                            End If

                            SetFocusTextbox(txtTHB_CartonNo, False)

                        End If

                    End If

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Clears the THB entry fields and records this pallet as last packed. The TQ tab uses the same
    ''' field, so entering the same number on the other tab does not trigger a refresh there.
    ''' </summary>
    Private Sub THB_PackPalletRefresh()
        txtTHB_ItemNo.Text = ""
        txtTHB_SOQtyOpen.Text = ""
        txtTHB_CartonNo.Text = ""
        txtTHB_Qty.Text = ""
        m_LastPackedPallet = cboTHB_PackPalletNo.Text
    End Sub

    ''' <summary>
    ''' Also clears the description Tag, the UOM label and txtA1_CustomLotNo together with the TQ
    ''' fields before recording the pallet.
    ''' </summary>
    Private Sub TQ_PackPalletRefresh()
        txtTQ_ItemNo.Text = ""
        txtTQ_ItemDescription.Text = ""
        txtTQ_ItemDescription.Tag = ""
        txtTQ_WOQtyOpen.Text = ""
        lblTQ_WOUOM.Text = ""
        txtTQ_Grade.Text = ""
        txtA1_CustomLotNo.Text = ""
        txtTQ_Qty.Text = ""

        m_LastPackedPallet = cboTQ_PackPalletNo.Text
    End Sub

#End Region

End Class
