Partial Public Class frmRelocate1
  Inherits System.Windows.Forms.Form

#Region "Carton Tab"

  Private Sub btnC_SourceGetPalletCartons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC_SourceGetPalletCartons.Click
    BoldOff(btnC_SourceMoveToDestination)

    If txtC_SourcePalletNo.Text = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please enter a source pallet number, " & _
          "or choose a source pallet from the 'Pallet' tab.", Me.Text)
      Exit Sub
    End If

    Call GetSourcePalletInfo_C()
  End Sub

  Private Sub btnC_DestinationGetPalletCartons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC_DestinationGetPalletCartons.Click
    If txtC_DestinationPalletNo.Text = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please enter a destination pallet number, " & _
          "or choose a destination pallet from the 'Pallet' tab.", Me.Text)
      Exit Sub
    End If

    Call GetDestinationPalletInfo_C()
  End Sub

  Private Sub GetSourcePalletInfo_C()
    m_SourcePalletInfo_C.ListProcessingMode = 1
    m_SourcePalletInfo_C.Client = txtL_Client.Text
    m_SourcePalletInfo_C.PalletNo = txtC_SourcePalletNo.Text
    UpdatePalletCartonListView(m_SourcePalletInfo_C, lvwC_Source)
  End Sub

  Private Sub GetDestinationPalletInfo_C()
    m_DestinationPalletInfo_C.ListProcessingMode = 1
    m_DestinationPalletInfo_C.Client = txtL_Client.Text
    m_DestinationPalletInfo_C.PalletNo = txtC_DestinationPalletNo.Text
    UpdatePalletCartonListView(m_DestinationPalletInfo_C, lvwC_Destination)
  End Sub

  ''' <summary>
  ''' Moves the first selected carton of the source pallet, with its contents, onto the destination
  ''' pallet (rf3a_relocate_relocate_carton). A destination pallet that does not exist yet is created
  ''' in the destination location.
  ''' </summary>
  Private Sub btnC_SourceMoveToDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnC_SourceMoveToDestination.Click
    Dim iCtr As Integer
    Dim RetCode As Integer
    Dim ErrorMessage As String = ""
    Dim CartonNo As String = ""
    Dim strGrade As String = ""
    Dim objItem As ListViewItem

    Call BoldOff(btnC_SourceMoveToDestination)

    If lvwC_Source.SelectedIndices.Count < 1 Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please select a carton from the source pallet.", Me.Text)
      Exit Sub
    End If

    If txtC_DestinationPalletNo.Text = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please specify a destination pallet number, " & _
          "or choose a destination pallet from the 'Pallet' tab.", Me.Text)
      Exit Sub
    End If

    If chkC_Grade.Checked = True Then
      If txtC_Grade.Text = "" Then
        Call modSound.Sound_Error()
        Call modUI.ErrorMsgBox("Please specify the new grade.", Me.Text)
        Exit Sub
      End If
      strGrade = txtC_Grade.Text
    End If

    iCtr = lvwC_Source.SelectedIndices(0)
    CartonNo = lvwC_Source.Items(iCtr).SubItems(1).Text

    'Create the destination pallet in the destination location when it does not exist yet
    m_DestinationPalletInfo_C.Client = txtL_Client.Text
    m_DestinationPalletInfo_C.PalletNo = txtC_DestinationPalletNo.Text
    RetCode = SP_RF3A_RELOCATE_RELOCATE_CARTON(txtL_Client.Text, CartonNo, txtC_DestinationPalletNo.Text, _
        Not m_DestinationPalletInfo_C.PalletExists, m_DestinationLocation.Location, strGrade, ErrorMessage)
    txtStatusMessage.Text = ErrorMessage
    If RetCode <> 0 Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Error : " & RetCode.ToString & vbNewLine & vbNewLine & ErrorMessage, Me.Text)
      Exit Sub
    End If

    Call modSound.Sound_OK()

    'move the carton from the source listview to the destination listview
    objItem = New ListViewItem()
    With objItem
      .Text = CStr(lvwC_Destination.Items.Count() + 1)
      .SubItems.Add(CartonNo)
    End With
    lvwC_Destination.Items.Insert(0, objItem)
    lvwC_Source.Items.RemoveAt(iCtr)
  End Sub

  ''' <summary>
  ''' The move button is highlighted while a listed carton of the source pallet shown is selected
  ''' and, when the grade is to change, a grade is given.
  ''' </summary>
  Private Sub lvwC_Source_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwC_Source.SelectedIndexChanged, _
                                                                                                          txtC_Grade.TextChanged, txtC_SourcePalletNo.TextChanged
    If lvwC_Source.SelectedIndices.Count > 0 And txtC_SourcePalletNo.Text = m_SourcePalletInfo_C.PalletNo _
        And (chkC_Grade.Checked = False Or txtC_Grade.Text <> "") Then
      Call modUI.BoldOn(btnC_SourceMoveToDestination)
    Else
      Call modUI.BoldOff(btnC_SourceMoveToDestination)
    End If
  End Sub

#End Region

#Region "Item Tab"

  Private Sub txtI_SourcePalletNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtI_SourcePalletNo.TextChanged
    ' The selected item belongs to the pallet listed, so the highlight goes with another number.
    If txtI_SourcePalletNo.Text <> m_SourcePalletInfo.PalletNo Then
      Call modUI.BoldOff(btnI_SourceMoveToDestination)
    End If
  End Sub

  Private Sub txtI_SourceQtyToMove_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtI_SourceQtyToMove.KeyUp
    ' Enter moves the quantity the way the move button does.
    If e.KeyCode = Keys.Enter Then
      Call btnI_Source2Destination_Click(btnI_SourceMoveToDestination, EventArgs.Empty)
    End If
  End Sub

#End Region

End Class
