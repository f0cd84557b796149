Imports System.Data.SqlClient
Imports System.Text

Partial Public Class frmRelocate1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The input checks run before any database update, and each failed check returns focus to the
    ''' field to correct.
    ''' </summary>
    Private Sub AddSerialToDestinationPallet()
        Dim SQLStatus As Integer
        Dim SQLErrorMessage As String
        Dim item As ListViewItem
        Dim NextItem As Integer

        ' Validate objects.
        If txtS_DestinationPalletNo.Text = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Destination Pallet number must be specified.", Me.Text)
            modUI.SetFocusTextbox(txtS_DestinationPalletNo, False)
            Exit Sub
        End If

        If txtS_DestinationSerialNo.Text = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Serial No must be specified.", Me.Text)
            modUI.SetFocusTextbox(txtS_DestinationSerialNo, False)
            Exit Sub
        End If

        'Retrieve destination pallet information
        If (m_DestinationPalletInfo_S.Client <> txtL_Client.Text) Or (m_DestinationPalletInfo_S.PalletNo <> txtS_DestinationPalletNo.Text) Then
            GetDestinationPalletInfo_S()
        End If

        ' Check that the serial entered is valid
        m_SerialInfo.Client = txtL_Client.Text
        m_SerialInfo.SerialNo = txtS_DestinationSerialNo.Text

        If Not m_SerialInfo.SerialExists Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Serial No " & m_SerialInfo.SerialNo & " does not exist.", Me.Text)
            modUI.SetFocusTextbox(txtS_DestinationSerialNo, False)
            Exit Sub
        End If

        ' Check whether serial is available in WH
        If m_SerialInfo.DALTETRO_Status <> "M" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Serial No " & m_SerialInfo.SerialNo & " is not in the warehouse.", Me.Text)
            modUI.SetFocusTextbox(txtS_DestinationSerialNo, False)
            Exit Sub
        End If

        ' Check whether the serial is available in the destination WH (a new pallet has none yet)
        If m_DestinationPalletInfo_S.PalletExists And m_SerialInfo.Warehouse <> m_DestinationPalletInfo_S.Warehouse Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Serial No " & m_SerialInfo.SerialNo & " is in the " & _
                              m_SerialInfo.Warehouse & " warehouse, and cannot be relocated to pallet " & _
                              m_DestinationPalletInfo_S.PalletNo & " which is in the " & _
                              m_DestinationPalletInfo_S.Warehouse & " warehouse.", Me.Text)
            modUI.SetFocusTextbox(txtS_DestinationSerialNo, False)
            Exit Sub
        End If

        If m_SerialInfo.PalletNo = m_DestinationPalletInfo_S.PalletNo Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Serial No " & m_SerialInfo.SerialNo & " is already on pallet " & m_DestinationPalletInfo_S.PalletNo & ".", Me.Text)
            modUI.SetFocusTextbox(txtS_DestinationSerialNo, False)
            Exit Sub
        End If

        ' This check applies only to a pallet that already exists. A new pallet number passes it.
        If m_DestinationPalletInfo_S.PalletExists And (Not m_DestinationPalletInfo_S.Warehouse = txtL_Warehouse.Text) Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox(m_DestinationPalletInfo_S.PalletNo & " is currently in " & m_DestinationPalletInfo_S.Warehouse & " and cannot be accessed from the " & _
                            txtL_Warehouse.Text & ".", Me.Text)
            modUI.SetFocusTextbox(txtP_DestinationPalletNo, False)
            Exit Sub
        End If

        ' Do the SQL call(s).
        SQLErrorMessage = ""

        SQLStatus = SP_RF3_RELOCATE_RELOCATE_SERIAL(txtL_Client.Text, _
                                          txtS_DestinationSerialNo.Text, _
                                          m_DestinationLocation.Warehouse, _
                                          txtL_DestinationLocation.Text, _
                                          txtS_DestinationPalletNo.Text, _
                                          SQLErrorMessage)


        ' Display error message (if any).
        If SQLStatus <> 0 Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Error : " & SQLStatus.ToString & vbNewLine & vbNewLine & SQLErrorMessage, Me.Text)
            Exit Sub
        End If

        ' Add the serial to the destination list
        If SQLStatus = 0 Then

            ' Redraw the destination list.

            item = New ListViewItem
            ' The same numbering as a serial move: count + 1, inserted at the top.
            NextItem = lvwS_Destination.Items.Count + 1

            With item
                .Text = NextItem
                .SubItems.Add(m_SerialInfo.SerialNo)
                .SubItems.Add((m_SerialInfo.ItemNo))
            End With

            lvwS_Destination.Items.Insert(0, item)

            ' Exit For stops after the first matching row, so only one source row is removed. The
            ' source list may not contain the serial at all, since it can be scanned from
            ' anywhere.
            For Each item In lvwS_Source.Items
                If item.SubItems(1).Text = txtS_DestinationSerialNo.Text Then
                    lvwS_Source.Items.Remove(item)
                    Exit For
                End If
            Next item

        End If

    End Sub

    Private Sub txtS_DestinationSerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS_DestinationSerialNo.KeyUp
        ' Enters the destination serial on pressing the enter key.
        If e.KeyCode = Keys.Enter Then
            modUI_EscCode.ProcessText2(txtS_DestinationSerialNo)

            ' The empty check comes after ProcessText2, so it tests the processed text.
            If txtS_DestinationSerialNo.Text = "" Then
                Exit Sub
            End If

            AddSerialToDestinationPallet()

        End If
    End Sub

    ''' <summary>
    ''' Moves every pallet the client holds in the source location to the destination, one stored
    ''' procedure call per pallet, then reports every pallet that failed.
    ''' </summary>
    Private Sub btnRelocateLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnL_RelocateLocation.Click
        Dim cmd As SqlCommand
        Dim i As Integer
        Dim dr As SqlDataReader
        Dim SQLCommandError As StringBuilder
        Dim SQLStatus As String
        Dim SQLErrorMessage As String
        Dim SourcePalletString As String
        Dim SQLStatusInt As Integer

        ' *** Validate parameters ***
        If txtL_Client.Text = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Client must be specified.", Me.Text)
            modUI.SetFocusTextbox(txtL_Client, False)
            Exit Sub
        End If

        If txtL_SourceLocation.Text = "" Then ' No location entered
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Source Location must be specified.", Me.Text)
            modUI.SetFocusTextbox(txtL_SourceLocation, False)
            Exit Sub
        End If

        If txtL_DestinationLocation.Text = "" Then ' No location entered
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Destination Location must be specified.", Me.Text)
            modUI.SetFocusTextbox(txtL_DestinationLocation, False)
            Exit Sub
        End If

        ' *** Validate source location ***
        ' Location entered exists in the location table?
        If txtL_SourceLocation.Text <> m_SourceLocation.Location Then ' Don't check if locations are the same.
            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then

                ' Checkdigit validation required.
                m_SourceLocation.Warehouse = txtL_Warehouse.Text
                ' The input is first treated as location plus check digit, and only then as a bare
                ' location. Either form is accepted.
                m_SourceLocation.LocationWithCheckdigit = txtL_SourceLocation.Text

                If Not m_SourceLocation.LocationExists Then

                    ' Not found.  Try input as location without checkdigit.
                    m_SourceLocation.Warehouse = txtL_Warehouse.Text
                    m_SourceLocation.Location = txtL_SourceLocation.Text

                    If Not m_SourceLocation.LocationExists Then

                        ' Not found either with or without checkdigit.  Error.
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox("Incorrect checkdigit or invalid source location specified.", Me.Text)
                        modUI.SetFocusTextbox(txtL_SourceLocation, False)
                        Exit Sub

                    End If
                Else

                    ' Get location properties (from input location string with or without checkdigit)
                    txtL_SourceLocation.Text = m_SourceLocation.Location

                End If

            Else
                ' Checkdigit validation is NOT required.

                ' No Checkdigits, input is location only.
                m_SourceLocation.Warehouse = txtL_Warehouse.Text
                m_SourceLocation.Location = txtL_SourceLocation.Text

                If Not m_SourceLocation.LocationExists Then

                    ' Location does not exist in Location table.
                    modSound.Sound_Error()
                    modUI.ErrorMsgBox("Location " & txtL_SourceLocation.Text & " is invalid.", Me.Text)
                    modUI.SetFocusTextbox(txtL_SourceLocation, False)
                    Exit Sub

                End If

            End If

        End If ' m_SourceLocation.Location <> txtL_SourceLocation.Text

        ' *** Validate Quantity Status ***
        ' Check if quantities need to be refreshed.
        If lblL_SourceQtyStatus.Text <> "OK" Then
            GetSourceLocationStockInfo()

            If lblL_SourceQtyStatus.Text <> "OK" Then
                modSound.Sound_Error()
                modUI.ErrorMsgBox("There is nothing in location " & txtL_SourceLocation.Text & " to relocate.", Me.Text)
                Exit Sub
            End If

        End If

        ' Valid source and remaining quantity values apply by this point.

        ' *** Validate destination location ***
        ' Location entered exists in the location table?
        If txtL_DestinationLocation.Text <> m_DestinationLocation.Location Then ' Don't check if locations are the same.
            If g_WarehouseInfo.CheckDigit_Flag = "Y" Then

                ' Checkdigit validation required.
                m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                m_DestinationLocation.LocationWithCheckdigit = txtL_DestinationLocation.Text

                If Not m_DestinationLocation.LocationExists Then

                    ' Not found.  Try input as location without checkdigit.
                    m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                    m_DestinationLocation.Location = txtL_DestinationLocation.Text

                    If Not m_DestinationLocation.LocationExists Then

                        ' Not found either with or without checkdigit.  Error.
                        modSound.Sound_Error()
                        modUI.ErrorMsgBox("Incorrect checkdigit or invalid destination location specified.", Me.Text)
                        modUI.SetFocusTextbox(txtL_DestinationLocation, False)
                        Exit Sub

                    End If
                Else

                    ' Get location properties (from input location string with or without checkdigit)
                    txtL_DestinationLocation.Text = m_DestinationLocation.Location

                End If

            Else

                ' Checkdigit validation is NOT required.

                ' No Checkdigits, input is location only.
                m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                m_DestinationLocation.Location = txtL_DestinationLocation.Text

                If Not m_DestinationLocation.LocationExists Then

                    ' Location does not exist in Location table.
                    modSound.Sound_Error()
                    modUI.ErrorMsgBox("Location " & txtL_DestinationLocation.Text & " is invalid.", Me.Text)
                    modUI.SetFocusTextbox(txtL_DestinationLocation, False)
                    Exit Sub

                End If
            End If

        End If ' m_DestinationLocation.Location <> txtL_DestinationLocation.Text

        ' Valid source and destination locations apply by this point.

        ' *** Loop through all pallets in the source location ***

        ' Initialize local objects.
        cmd = New SqlCommand()
        dr = Nothing

        ' These values are reported as a failure (-888, "No records found.") if the first pallet's
        ' call returns no row.
        SQLStatusInt = -888
        SQLErrorMessage = "No records found."

        ' Test the connection. 
        TestConnection(cmd)

        ' Initialize SqlCommand object for use with stored procedure. 
        cmd.CommandType = CommandType.StoredProcedure

        ' Set SqlCommand object to execute rf3_relocate_relocate_pallet. 
        cmd.CommandText = "rf3_relocate_relocate_pallet"

        ' Add parameters.

        cmd.Parameters.Add(New SqlParameter("@client", txtL_Client.Text))
        ' One command is built once and reused for every pallet. Only @pallet_no changes per pass,
        ' so this empty value is just a placeholder until the loop sets it.
        cmd.Parameters.Add(New SqlParameter("@pallet_no", ""))
        cmd.Parameters.Add(New SqlParameter("@dest_location", m_DestinationLocation.Location))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@grade", ""))

        ' Define a string builder to be used by SqlCommand object. 
        SQLCommandError = New StringBuilder

        ' Flicker
        modUI.ShowWaitCursor()

        ' Loop through the pallets in the source location.
        For i = 0 To m_SourceLocationStockInfo.PalletListCount - 1
            ' The pallet list comes from m_SourceLocationStockInfo as last loaded by
            ' GetSourceLocationStockInfo. It is not reloaded inside the loop.
            SourcePalletString = m_SourceLocationStockInfo.PalletListItem(i)

            ' Assign source pallet.
            cmd.Parameters.Item("@pallet_no").Value = SourcePalletString

            ' Execute SqlCommand. 
            Try
                dr = cmd.ExecuteReader()

                Do While dr.Read()

                    ' Set return values.
                    SQLStatusInt = CType(dr("sqlstatus"), Integer)
                    ' Only the first row of the result is read. A negative sqlstatus marks the
                    ' pallet as failed; zero or a positive status is not reported.
                    SQLErrorMessage = dr("sqlmsg").ToString
                    Exit Do
                Loop

                ' Close DataReader.
                dr.Close()

            Catch pException As Exception
                ' An exception replaces any status already read for this pallet, so it is listed
                ' with -999 and the exception text.
                SQLStatusInt = -999 ' SQL Server generated error. This takes precedence.
                SQLErrorMessage = "SQL Server error: " & pException.Message

            Finally
                If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            End Try


            ' The loop never stops on a failure. Every pallet is tried, and each failing one adds
            ' a "pallet (status : message)" entry with a blank line after it. For example, pallet
            ' P1 failing with -5 adds "P1 (-5 : msg)".
            If SQLStatusInt < 0 Then ' At least one error occured.
                ' Build an error message containing a list of all pallets that failed to relocate and why.
                SQLCommandError.Append(SourcePalletString)
                SQLCommandError.Append(" (")
                SQLCommandError.Append(SQLStatusInt)
                SQLCommandError.Append(" : ")
                SQLCommandError.Append(SQLErrorMessage)
                SQLCommandError.Append(")")

                SQLCommandError.Append(vbNewLine)
                SQLCommandError.Append(vbNewLine)
            End If

        Next ' SourceLocationStockInfo.PalletCount - 1

        ' De-flicker
        modUI.HideWaitCursor()

        ' Assign StringBuilder object to string.
        SQLStatus = SQLCommandError.ToString

        ' Display error message (if any).
        If SQLStatus <> "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("These pallets could not be relocated:" & vbNewLine & vbNewLine & SQLStatus, Me.Text)
        Else
            modSound.Sound_OK()
            modUI.InfoMsgBox("All pallets for client " & txtL_Client.Text & " in warehouse " & txtL_Warehouse.Text & _
                " in source location " & m_SourceLocation.Location & " have been relocated to destination location " & _
                m_DestinationLocation.Location, Me.Text)
        End If

        ' Refresh onscreen values.
        GetSourceLocationStockInfo()
        GetDestinationLocationStockInfo()

    End Sub

    Private Sub txtI_SourcePalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtI_SourcePalletNo.KeyUp
        ' Enters the source pallet on pressing the enter key.
        If e.KeyCode = Keys.Enter Then
            modUI_EscCode.ProcessText2(txtI_SourcePalletNo)

        End If
    End Sub

    Private Sub txtI_DestinationPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtI_DestinationPalletNo.KeyUp
        ' Enters the destination pallet on pressing the enter key.
        If e.KeyCode = Keys.Enter Then
            modUI_EscCode.ProcessText2(txtI_DestinationPalletNo)

        End If
    End Sub


    Private Sub txtS_SourcePalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS_SourcePalletNo.KeyUp
        ' Enters the source pallet on pressing the enter key.
        If e.KeyCode = Keys.Enter Then
            modUI_EscCode.ProcessText2(txtS_SourcePalletNo)

        End If
    End Sub

    Private Sub txtS_DestinationPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtS_DestinationPalletNo.KeyUp
        ' Enters the destination pallet on pressing the enter key.
        If e.KeyCode = Keys.Enter Then
            modUI_EscCode.ProcessText2(txtS_DestinationPalletNo)

        End If
    End Sub

End Class
