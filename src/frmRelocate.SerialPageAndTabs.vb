' Drives the item and serial tabs of the relocate form, plus the tab switching shared by all
' pages. Tab changes pass through SwitchTabPage, which keeps m_CurrentTabControlPage and
' m_PreviousTabControlPage in step and sends any page above 3 back to the previous page. On the
' serial tab, source and destination pallets are loaded into their list views through
' m_SourcePalletInfo_S and m_DestinationPalletInfo_S. A selected serial is moved by calling
' SP_RF3_RELOCATE_RELOCATE_SERIAL, and only after it returns status 0 is the row moved between the
' lists. Asking for a new pallet number clears the matching destination list only when the number
' actually changes.
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class frmRelocate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first selected row is used. Its fourth column (SubItems(3)) becomes the default
    ''' quantity to move, and the move button is bolded as a cue for the next step.
    ''' </summary>
    Private Sub lvwI_Source_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwI_Source.SelectedIndexChanged
        Dim Index As Integer

        If lvwI_Source.SelectedIndices.Count > 0 Then
            Index = lvwI_Source.SelectedIndices(0)

            txtI_SourceQtyToMove.Text = lvwI_Source.Items(Index).SubItems(3).Text.ToString

            modUI.BoldOn(btnI_SourceMoveToDestination)

        End If

    End Sub

    ''' <summary>
    ''' The current destination list is cleared only when the returned number differs from the one
    ''' already shown. Getting the same number back keeps the list as it is.
    ''' </summary>
    Private Sub btnI_DestinationNewPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnI_DestinationNewPalletNo.Click
        Dim NewPalletNumber As String

        NewPalletNumber = SP_RF3_GET_NEW_PALLET_NO(txtL_Client.Text, "")

        If NewPalletNumber <> txtI_DestinationPalletNo.Text Then
            txtI_DestinationPalletNo.Text = NewPalletNumber
            lvwI_Destination.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Runs both for user clicks and for the SelectedIndex assignments made inside SwitchTabPage,
    ''' so it can be re-entered during a switch.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Don't let the user switch the focus to controls in the off-screen tab pages.
        If m_CurrentTabControlPage <> TabControl1.SelectedIndex Then
            ' Previous is recorded only on a real change. Example: the user picks page 4 while on
            ' page 2, so previous becomes 2. SwitchTabPage then sets the index back to 2, and that
            ' second event sees current = 2 and leaves previous alone.
            m_PreviousTabControlPage = m_CurrentTabControlPage
        End If

        ' The 0 converts to False, so SwitchTabPage does not assign SelectedIndex again and fire
        ' this event a second time.
        SwitchTabPage(TabControl1.SelectedIndex, 0)

    End Sub

    '--------------------------------------------------------------------------------
    ' Switches Tab Controls.
    '--------------------------------------------------------------------------------

    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer

        ' Any page above 3 bounces back to the previous page. Setting SelectedIndex here re-fires
        ' the change event, which handles the menus for that page before current is reassigned
        ' below.
        If InTargetTabPage > 3 Then 'We only use tabs 0,1,2,3 now.  This prevents access to tabs removed from the control.
            TabControl1.SelectedIndex = m_PreviousTabControlPage

            ' Assign current page.
            m_CurrentTabControlPage = m_PreviousTabControlPage

            Exit Function
        End If

        ' Pages 0 to 2 show only "Clear" on MenuItem1 and blank and disable MenuItem2. Page 3
        ' leaves both menu items exactly as the last page set them.
        Select Case InTargetTabPage
            Case 0 'pallet
                MenuItem1.Text = modUI.ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False
            Case 1 'carton
                MenuItem1.Text = modUI.ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False
            Case 2 'item
                MenuItem1.Text = modUI.ML_Text("Clear")
                MenuItem2.Text = ""
                MenuItem1.Enabled = True
                MenuItem2.Enabled = False
            Case 4 'serial

            Case 3 'location

            Case 5 'grade

        End Select


        ' Previous must be saved before SelectedIndex is set, because that assignment fires
        ' SelectedIndexChanged, which re-enters this function with the flag False.
        If InSetSelectedIndexFlag = True Then ' Only required when coming from a back tab.
            ' Assign Tab Page BEFORE action happens (which causes the event to be fired)
            m_PreviousTabControlPage = m_CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If

        ' Assign current page.
        m_CurrentTabControlPage = TabControl1.SelectedIndex


    End Function

    ''' <summary>
    ''' Same rule as the item tab: the serial destination list is cleared only when the pallet
    ''' number changes.
    ''' </summary>
    Private Sub btnS_DestinationNewPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_DestinationNewPalletNo.Click
        Dim NewPalletNumber As String

        NewPalletNumber = SP_RF3_GET_NEW_PALLET_NO(txtL_Client.Text, "")

        If NewPalletNumber <> txtS_DestinationPalletNo.Text Then
            txtS_DestinationPalletNo.Text = NewPalletNumber
            lvwS_Destination.Items.Clear()
        End If

    End Sub

    ''' <summary>
    ''' An empty pallet number stops the call with an error sound and message, so the list view is
    ''' never loaded for a blank pallet.
    ''' </summary>
    Private Sub btnS_DestinationGetPalletSerials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_DestinationGetPalletSerials.Click

        If txtS_DestinationPalletNo.Text = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Please enter a destination pallet number, or choose a destination pallet from the 'Pallet' tab.", Me.Text)
            Exit Sub
        End If

        ' Load the serial N for the specified pallet.
        GetDestinationPalletInfo_S()

    End Sub


    ''' <summary>
    ''' The pallet info object is filled with mode 2, the client and the pallet number before it is
    ''' handed to UpdatePalletSerialListView together with the list view to fill.
    ''' </summary>
    Private Sub GetDestinationPalletInfo_S()
        ' Retrieve stock info.
        m_DestinationPalletInfo_S.ListProcessingMode = 2
        m_DestinationPalletInfo_S.Client = txtL_Client.Text
        m_DestinationPalletInfo_S.PalletNo = txtS_DestinationPalletNo.Text

        UpdatePalletSerialListView(m_DestinationPalletInfo_S, lvwS_Destination)

    End Sub

    ''' <summary>
    ''' Mirrors GetDestinationPalletInfo_S, but uses the source object, the source pallet text box
    ''' and the source list view.
    ''' </summary>
    Private Sub GetSourcePalletInfo_S()
        ' Retrieve stock info.
        m_SourcePalletInfo_S.ListProcessingMode = 2
        m_SourcePalletInfo_S.Client = txtL_Client.Text
        m_SourcePalletInfo_S.PalletNo = txtS_SourcePalletNo.Text

        UpdatePalletSerialListView(m_SourcePalletInfo_S, lvwS_Source)

    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. It fires for each button whose state changes, and the
    ''' result depends only on rbS_Source, so repeated calls give the same layout.
    ''' </summary>
    Private Sub rbS_Source_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbS_Source.CheckedChanged, rbS_Destination.CheckedChanged
        DisplaySerialPanels()
    End Sub

    ''' <summary>
    ''' The two panels overlap. The checked side is brought to the front and the tab background is
    ''' matched to that panel's color.
    ''' </summary>
    Private Sub DisplaySerialPanels()

        If rbS_Source.Checked = True Then ' Source
            tabSerial.BackColor = pnlS_Source.BackColor
            pnlS_Source.BringToFront()
            pnlS_Destination.SendToBack()
        Else                              ' Destination
            tabSerial.BackColor = pnlS_Destination.BackColor
            pnlS_Destination.BringToFront()
            pnlS_Source.SendToBack()
        End If

    End Sub

    ''' <summary>
    ''' Only bolds the move button as a cue. The row is read again when the button is clicked.
    ''' </summary>
    Private Sub lvwS_Source_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwS_Source.SelectedIndexChanged
        Dim Index As Integer

        If lvwS_Source.SelectedIndices.Count > 0 Then
            Index = lvwS_Source.SelectedIndices(0)

            modUI.BoldOn(btnS_SourceMoveToDestination)

        End If
    End Sub

    ''' <summary>
    ''' Moves a single serial even when several rows are selected. It checks the selection and the
    ''' destination pallet first, makes the stored-procedure call, and updates the lists only on
    ''' status 0.
    ''' </summary>
    Private Sub btnS_SourceMoveToDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_SourceMoveToDestination.Click
        Dim Index As Integer
        Dim sList As String
        Dim NextItem As Integer
        Dim item As ListViewItem
        Dim SerialListAsString As String
        Dim SQLStatus As Integer

        modUI.BoldOff(btnS_SourceMoveToDestination)

        'Check whether serials are selected in the source serial list

        If lvwS_Source.SelectedIndices.Count < 1 Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Please select a serial from the source pallet.", Me.Text)
            Exit Sub
        End If

        If txtS_DestinationPalletNo.Text = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Please specify a destination pallet number, or choose a destination pallet from the 'Pallet' tab.", Me.Text)
            Exit Sub
        End If

        sList = ""

        ' Exit For leaves Index on the first selected row. Later lines rely on it both to copy the
        ' serial and to remove the source row.
        For Each Index In lvwS_Source.SelectedIndices
            ' Assign the first item in the list
            sList = lvwS_Source.Items(Index).SubItems(1).Text.ToString
            Exit For
        Next

        If sList = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Please select a serial from the source pallet.", Me.Text)
            Exit Sub
        End If

        ' Do the SQL call(s).
        SerialListAsString = ""

        ' Sends the client, the serial, the destination warehouse, the location text and the
        ' pallet. On a nonzero status the text in SerialListAsString is shown after the status,
        ' and both lists stay unchanged.
        SQLStatus = SP_RF3_RELOCATE_RELOCATE_SERIAL(txtL_Client.Text, _
                                                    sList, _
                                                    m_DestinationLocation.Warehouse, _
                                                    txtL_DestinationLocation.Text, _
                                                    txtS_DestinationPalletNo.Text, _
                                                    SerialListAsString)

        ' Display error message (if any).
        If SQLStatus <> 0 Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Error : " & SQLStatus.ToString & vbNewLine & vbNewLine & SerialListAsString, Me.Text)
            Exit Sub
        End If

        ' Shift the serial from source to destination
        If SQLStatus = 0 Then
            ' Signal success.
            modSound.Sound_OK()

            ' Redraw the destination list.
            item = New ListViewItem
            ' The new row gets the next sequence number. For example, with 3 destination rows it
            ' is labelled "4" and inserted at the top, so the newest move appears first.
            NextItem = lvwS_Destination.Items.Count + 1

            With item
                .Text = NextItem
                .SubItems.Add(lvwS_Source.Items(Index).SubItems(1).Text)
            End With
            lvwS_Destination.Items.Insert(0, item)

            ' The source row is removed only after its serial has been copied. Nothing was removed
            ' before this, so Index still points at the right row.
            lvwS_Source.Items.Remove(lvwS_Source.Items(Index))

        End If

    End Sub

    ''' <summary>
    ''' Refuses a blank source pallet before loading its serials.
    ''' </summary>
    Private Sub btnS_SourceGetPalletSerials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_SourceGetPalletSerials.Click

        If txtS_SourcePalletNo.Text = "" Then
            modSound.Sound_Error()
            modUI.ErrorMsgBox("Please enter a source pallet number, or choose a source pallet from the 'Pallet' tab.", Me.Text)
            Exit Sub
        End If

        ' Load the serial N for the specified pallet.
        GetSourcePalletInfo_S()

    End Sub

    ''' <summary>
    ''' Passes straight to AddSerialToDestinationPallet and does no checks of its own.
    ''' </summary>
    Private Sub btnS_DestinationAddSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_DestinationAddSerial.Click
        AddSerialToDestinationPallet()
    End Sub


#Region " Windows Form Designer generated code "

#End Region

End Class
