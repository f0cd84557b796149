' Handles the pallet, item and serial relocation tabs of the relocate form, plus switching between
' its tabs. Each move follows the same path: check the text boxes, call a server routine, and on a
' zero return code update the source and destination list views in place, reloading them only when
' they no longer match the pallet being shown. Moves read their warehouse and location from
' m_DestinationLocation, which the destination-location lookup fills. Choosing a pallet on the
' Pallet tab copies its number into the Item, Serial and Carton tabs. Cached pallet info objects
' remember which pallet each item or serial list is showing.
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary.modGlobalVariables
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary.modFunctions
Imports WMS_RF3_ClassLibrary.modSQL2K
Imports WMS_RF3_ClassLibrary.modUI
Imports WMS_RF3_ClassLibrary.modUI_WMS
Imports WMS_RF3_ClassLibrary.modUI_EscCode

Partial Public Class frmRelocate1
  Inherits System.Windows.Forms.Form


#Region "Pallet Tab Subroutines"

  ''' <summary>
  ''' Checks the pallet in txtP_DestinationPalletNo against three rules and only then asks the
  ''' server to move it to the destination location. The rules are: the pallet must exist, it must
  ''' be in the warehouse shown in txtL_Warehouse, and it must not already be in the destination
  ''' unless a grade change is requested. Each failure beeps, shows a message and returns focus to
  ''' the pallet box so the user can scan again.
  ''' </summary>
  Private Sub AddPalletToDestinationLocation()
    'when adding new, m_DestinationLocation cannot be blank
    Dim RetCode As Integer
    Dim objItem As ListViewItem
    Dim iCount As Integer
    Dim objItem2 As ListViewItem

    ' PalletInfo is loaded before the move, so later on its Location still holds the pallet's old
    ' location. Both list-view updates below depend on that.
    Dim PalletInfo As New clsPalletInfo("")

    'check if Pallet # exists!!!
    PalletInfo.ListProcessingMode = 0
    PalletInfo.Client = txtL_Client.Text
    PalletInfo.PalletNo = txtP_DestinationPalletNo.Text

    If Not PalletInfo.PalletExists Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox(txtP_DestinationPalletNo.Text & " is an invalid pallet number.", Me.Text)
      Call SetFocusTextbox(txtP_DestinationPalletNo, False)
      Exit Sub
    End If

    'Check if Pallet # is in the same warehouse. If not, the pallet is not allowed to relocate by this screen.
    'Since we do not know its new location code, it will cause PC crash in server maybe.
    If PalletInfo.Warehouse <> txtL_Warehouse.Text Then
      modSound.Sound_Error()
      modUI.ErrorMsgBox(txtP_DestinationPalletNo.Text & " is in warehouse " & PalletInfo.Warehouse & " and cannot be relocated to " & txtL_Warehouse.Text & ".", Me.Text)
      Call SetFocusTextbox(txtP_DestinationPalletNo, False)
      Exit Sub
    End If

    'Check if Pallet # is in the same location, if yes, cannot relocate. 
    If PalletInfo.Location = txtL_DestinationLocation.Text Then
      'Grade change on same location is allowed
      If Not chkP_Grade.Checked Then
        modSound.Sound_Error()
        modUI.ErrorMsgBox(txtP_DestinationPalletNo.Text & " is already in location " & txtL_DestinationLocation.Text & " and does not need relocation.", Me.Text)
        Call SetFocusTextbox(txtP_DestinationPalletNo, False)
        Exit Sub
      End If
    End If

    ' The grade text is passed only when chkP_Grade is ticked.
    RetCode = RF3_RELOCATE_RELOCATE_PALLET(txtP_DestinationPalletNo.Text, IIf(chkP_Grade.Checked, txtP_Grade.Text, ""))

    ' Any non-zero return code leaves both list views unchanged. No message is shown here for that
    ' case.
    If RetCode = 0 Then
      'successful addition to database, now update UI
      'need to add only once if multiple pallets are relocated
      If PalletInfo.Location <> m_DestinationLocation.Location Then
        objItem = New ListViewItem()
        ' The record number is the row count plus one, and the row is inserted at the top. For
        ' example, with 3 rows already listed, the new pallet is numbered 4 and appears first.
        iCount = lvwP_Destination.Items.Count() + 1
        With objItem
          .Text = iCount                                  '1=recno
          .SubItems.Add(txtP_DestinationPalletNo.Text)    '2=pallet no
        End With
        lvwP_Destination.Items.Insert(0, objItem)
      End If

      'remove pallet from source pallet list if location matches
      If PalletInfo.Location = m_SourceLocation.Location Then
        For Each objItem2 In lvwP_Source.Items
          If objItem2.SubItems(1).Text = txtP_DestinationPalletNo.Text Then
            lvwP_Source.Items.Remove(objItem2)
            Exit For
          End If
        Next
      End If
    End If

  End Sub

  Private Sub btnP_AddPalletToDestination_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnP_DestinationAddPallet.Click
    ' An empty pallet number is rejected here, before AddPalletToDestinationLocation does its own
    ' existence check.
    If txtP_DestinationPalletNo.Text = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Pallet number must be specified.", Me.Text)
      Call SetFocusTextbox(txtP_DestinationPalletNo, False)
      Exit Sub
    End If

    Call AddPalletToDestinationLocation()

  End Sub

  ''' <summary>
  ''' Checks the client and destination location, then loads the destination stock. The location
  ''' check is skipped when the typed text already equals the cached m_DestinationLocation.Location.
  ''' </summary>
  Private Sub btnL_GetDestinationInventory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnL_GetDestinationInventory.Click
    If txtL_Client.Text = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Client must be specified.", Me.Text)
      Call modUI.SetFocusTextbox(txtL_Client, False)
      Exit Sub
    End If

    If txtL_DestinationLocation.Text = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Destination Location must be specified.", Me.Text)
      Call modUI.SetFocusTextbox(txtL_DestinationLocation, False)
      Exit Sub
    End If

    If txtL_DestinationLocation.Text <> m_DestinationLocation.Location Then
      ' With check digits enabled, the text is first tried as a location barcode that includes its
      ' check digit. If that fails, it is tried as a plain location code, so either form is
      ' accepted.
      If g_WarehouseInfo.CheckDigit_Flag = "Y" Then
        m_DestinationLocation.Warehouse = txtL_Warehouse.Text
        m_DestinationLocation.LocationWithCheckdigit = txtL_DestinationLocation.Text

        If Not m_DestinationLocation.LocationExists Then
          ' The check-digit lookup may have changed m_DestinationLocation, so the warehouse and
          ' location are set again before the second lookup.
          m_DestinationLocation.Warehouse = txtL_Warehouse.Text
          m_DestinationLocation.Location = txtL_DestinationLocation.Text

          If Not m_DestinationLocation.LocationExists Then
            'neither the scanned barcode nor the location itself exist
            Call modSound.Sound_Error()
            Call modUI.ErrorMsgBox("Incorrect checkdigit or invalid destination location specified.", Me.Text)
            Call SetFocusTextbox(txtL_DestinationLocation, False)
            Exit Sub
          End If
        Else
          'scanned barcode exists, so reassign data to [m_DestinationLocation]
          txtL_DestinationLocation.Text = m_DestinationLocation.Location
        End If
      Else
        ' Without check digits, only the plain location code is looked up.
        m_DestinationLocation.Warehouse = txtL_Warehouse.Text
        m_DestinationLocation.Location = txtL_DestinationLocation.Text
        If Not m_DestinationLocation.LocationExists Then
          Call modSound.Sound_Error()
          Call modUI.ErrorMsgBox("Location " & txtL_DestinationLocation.Text & " is invalid.", Me.Text)
          Call SetFocusTextbox(txtL_DestinationLocation, False)
          Exit Sub
        End If
      End If

      Call GetDestinationLocationStockInfo()
    Else
      Call GetDestinationLocationStockInfo()
    End If

  End Sub

  ''' <summary>
  ''' On Enter, the scanned text is passed through ProcessText2. DI_ProcessText then checks it
  ''' against the client's pallet data identifier, whose prefix the error message names.
  ''' </summary>
  Private Sub txtP_DestinationPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtP_DestinationPalletNo.KeyUp
    If e.KeyCode = Keys.Enter Then
      Call modUI_EscCode.ProcessText2(txtP_DestinationPalletNo)
      If DI_ProcessText(txtP_DestinationPalletNo, m_ClientInfo.DataIdentifier.DI_PalletNo, m_ClientInfo.DIEnabledFlag) = False Then
        Call modSound.Sound_Error()
        Call modUI.ErrorMsgBox("""" & txtP_DestinationPalletNo.Text & """ must start with Data Identifier """ & _
                               m_ClientInfo.DataIdentifier.DI_PalletNo & """!", Me.Text)
        Call SetFocusTextbox(txtP_DestinationPalletNo, False)
      Else
        ' A blank result after data-identifier processing is ignored instead of being reported as
        ' an invalid pallet.
        If txtP_DestinationPalletNo.Text <> "" Then
          'add pallet to listview if applicable
          Call AddPalletToDestinationLocation()
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Column 1 of the pallet list holds the pallet number. It is copied to the Item, Serial and
  ''' Carton tabs so those tabs work on the pallet picked here.
  ''' </summary>
  Private Sub lvwP_Source_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwP_Source.SelectedIndexChanged
    Dim RecNo As Integer
    Dim PalletNo As String

    If lvwP_Source.SelectedIndices.Count > 0 Then
      RecNo = lvwP_Source.SelectedIndices(0)
      PalletNo = lvwP_Source.Items(RecNo).SubItems(1).Text.ToString

      'If the pallet number changed, clear the item list.
      If txtI_SourcePalletNo.Text <> PalletNo Then
        lvwI_Source.Items.Clear()
      End If

      ' Bolding the move button marks it as the next step once a source pallet has been picked.
      Call modUI.BoldOn(btnP_SourceMoveToDestination)
      txtI_SourcePalletNo.Text = PalletNo
      txtS_SourcePalletNo.Text = PalletNo
      txtC_SourcePalletNo.Text = PalletNo
    End If
  End Sub

  ''' <summary>
  ''' Same as the source handler, but feeds the destination pallet boxes of the other tabs. No move
  ''' button is bolded here.
  ''' </summary>
  Private Sub lvwP_Destination_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwP_Destination.SelectedIndexChanged
    Dim RecNo As Integer
    Dim PalletNo As String

    If lvwP_Destination.SelectedIndices.Count > 0 Then
      RecNo = lvwP_Destination.SelectedIndices(0)
      PalletNo = lvwP_Destination.Items(RecNo).SubItems(1).Text.ToString

      'If the pallet number changed, clear the item list.
      If txtI_DestinationPalletNo.Text <> PalletNo Then
        lvwI_Destination.Items.Clear()
      End If

      txtI_DestinationPalletNo.Text = PalletNo
      txtS_DestinationPalletNo.Text = PalletNo
      txtC_DestinationPalletNo.Text = PalletNo
    End If

  End Sub

#End Region

#Region "Item Tab Subroutine"

  ''' <summary>
  ''' Both radio buttons share this handler. Toggling raises CheckedChanged on each of them, and
  ''' DisplayItemPanels gives the same result however often it runs.
  ''' </summary>
  Private Sub rbI_Source_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbI_Source.CheckedChanged, rbI_Destination.CheckedChanged
    DisplayItemPanels()
  End Sub

  ''' <summary>
  ''' The two panels overlap, and only z-order decides which one is visible. The tab's back colour
  ''' is matched to the front panel.
  ''' </summary>
  Private Sub DisplayItemPanels()
    If rbI_Source.Checked Then
      tabItem.BackColor = pnlI_Source.BackColor
      pnlI_Source.BringToFront()
      pnlI_Destination.SendToBack()
    Else
      tabItem.BackColor = pnlI_Destination.BackColor
      pnlI_Destination.BringToFront()
      pnlI_Source.SendToBack()
    End If
  End Sub

  Private Sub btnI_GetSourcePalletItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnI_SourceGetPalletItems.Click

    ' The move button loses its bold while the item list reloads, because the earlier selection no
    ' longer applies.
    BoldOff(btnI_SourceMoveToDestination)

    If txtI_SourcePalletNo.Text = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please enter a source pallet number, " & _
          "or choose a source pallet from the 'Pallet' tab.", Me.Text)
      Exit Sub
    End If

    Call GetSourcePalletInfo()

  End Sub

  ''' <summary>
  ''' The requested pallet is recorded in m_SourcePalletInfo. The move handler later compares that
  ''' pallet number with the text box to tell whether lvwI_Source is out of date.
  ''' </summary>
  Private Sub GetSourcePalletInfo()
    m_SourcePalletInfo.ListProcessingMode = 8
    m_SourcePalletInfo.Client = txtL_Client.Text
    m_SourcePalletInfo.PalletNo = txtI_SourcePalletNo.Text

    UpdatePalletItemListView(m_SourcePalletInfo, lvwI_Source)

  End Sub

  ''' <summary>
  ''' Keeps m_DestinationPalletInfo_I in step with lvwI_Destination, in the same way as the source
  ''' side.
  ''' </summary>
  Private Sub GetDestinationPalletInfo_I()
    m_DestinationPalletInfo_I.ListProcessingMode = 8
    m_DestinationPalletInfo_I.Client = txtL_Client.Text
    m_DestinationPalletInfo_I.PalletNo = txtI_DestinationPalletNo.Text

    UpdatePalletItemListView(m_DestinationPalletInfo_I, lvwI_Destination)

  End Sub

  Private Sub btnI_GetDestinationPalletItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnI_DestinationGetPalletItems.Click

    If txtI_DestinationPalletNo.Text = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please enter a destination pallet number, " & _
          "or choose a destination pallet from the 'Pallet' tab.", Me.Text)
      Exit Sub
    End If

    Call GetDestinationPalletInfo_I()

  End Sub

  ''' <summary>
  ''' Moves a quantity of one selected item line from the source pallet to the destination pallet.
  ''' After the checks pass, it calls SP_RF3_RELOCATE_RELOCATE_ITEM2 and then adjusts both item
  ''' lists.
  ''' </summary>
  Private Sub btnI_Source2Destination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnI_SourceMoveToDestination.Click
    Dim iCtr As Integer
    Dim dblQtyToMove As Double
    Dim lTxBitItemID As Long
    Dim dblSourceAvailQty As Double
    Dim RetCode As Integer
    Dim strCartonNo As String
    Dim sErrorMessage As String
    Dim strI_GradeToBeUsed As String
    Dim strItemNo As String
    Dim strSourceGrade As String
    Dim iCount As Integer
    Dim objItem As ListViewItem
    Dim bSourceReloaded As Boolean = False


    Call BoldOff(btnI_SourceMoveToDestination)

    If txtI_SourcePalletNo.Text = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please enter a source pallet number, " & _
          "or choose a source pallet from the 'Pallet' tab.", Me.Text)
      Exit Sub
    End If

    If lvwI_Source.SelectedIndices.Count < 1 Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please select an item from pallet " & txtI_SourcePalletNo.Text & ".", Me.Text)
      Exit Sub
    End If

    If txtI_DestinationPalletNo.Text = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please specify a destination pallet number, " & _
          "or choose a destination pallet from the 'Pallet' tab.", Me.Text)
      Exit Sub
    End If

    'get TxBitItemId from viewitem
    strSourceGrade = ""
    strI_GradeToBeUsed = ""
    strItemNo = ""
    strCartonNo = ""

    ' Only the first selected row is read. iCtr keeps that row's index after Exit For and is used
    ' again below to edit, clone and remove the same row. The columns are 1 for the item id, 2 for
    ' the item number, 3 for the available quantity, 7 for the grade and 27 for the carton.
    For Each iCtr In lvwI_Source.SelectedIndices
      lTxBitItemID = DBLong(lvwI_Source.Items(iCtr).SubItems(1).Text)
      strSourceGrade = lvwI_Source.Items(iCtr).SubItems(7).Text
      dblSourceAvailQty = DBDouble(lvwI_Source.Items(iCtr).SubItems(3).Text)
      strItemNo = lvwI_Source.Items(iCtr).SubItems(2).Text
      strCartonNo = lvwI_Source.Items(iCtr).SubItems(27).Text
      Exit For
    Next

    'Items in a carton are relocated from the 'Carton' tab
    If strCartonNo <> "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Selected item is in carton " & strCartonNo _
       & ", and cannot be relocated out of the carton." & vbNewLine & vbNewLine & _
       "Please use the 'Carton' tab to relocate the entire carton to the destination pallet.", Me.Text)

      Exit Sub
    End If

    dblQtyToMove = DBDouble(txtI_SourceQtyToMove.Text)
    If dblQtyToMove <= 0 Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Qty to move must be greater than 0!", Me.Text)
      Call modUI.SetFocusTextbox(txtI_SourceQtyToMove, False)
      Exit Sub
    End If
    ' The quantity must be above 0 and no more than what is available. For example, with 10
    ' available, 12 is rejected and 10 moves the whole line.
    If dblQtyToMove > dblSourceAvailQty Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Qty to move must be equal or less than " & dblSourceAvailQty & "!", Me.Text)
      Call modUI.SetFocusTextbox(txtI_SourceQtyToMove, False)
      Exit Sub
    End If

    'check if item has serialtracking enabled, if yes, cannot proceed
    If m_ProductInfo.Client <> txtL_Client.Text Or m_ProductInfo.ItemNo <> strItemNo Then
      m_ProductInfo.Client = txtL_Client.Text
      m_ProductInfo.ItemNo = strItemNo
    End If

    If m_ProductInfo.SerialNoFlag = "T" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Item " & strItemNo & " has Serial Tracking enabled. Please relocate by serials from the ""Serial"" tab.", Me.Text)
      Exit Sub
    End If


    ' The typed grade is used only when the box is ticked and the grade is not blank. Otherwise
    ' the line keeps its source grade.
    If chkI_Grade.Checked And txtI_Grade.Text <> "" Then  'user wants to change grade
      strI_GradeToBeUsed = txtI_Grade.Text
    Else
      'default to source pallet grade
      strI_GradeToBeUsed = strSourceGrade
    End If

    sErrorMessage = ""
    RetCode = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtL_Client.Text, lTxBitItemID, txtI_SourcePalletNo.Text, _
        m_DestinationLocation.Warehouse, m_DestinationLocation.Location, txtI_DestinationPalletNo.Text, dblQtyToMove, strI_GradeToBeUsed, _
        sErrorMessage, "", "")

    ' The server message goes to the status box even on success, so any warning it returns stays
    ' visible.
    txtStatusMessage.Text = sErrorMessage
    If RetCode <> 0 Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Error : " & RetCode.ToString & vbNewLine & vbNewLine & sErrorMessage, Me.Text)
      Exit Sub
    End If

    Call modSound.Sound_OK()

    'successful relocation, update source listview
    If txtI_SourcePalletNo.Text <> m_SourcePalletInfo.PalletNo Then
      'readjust listview
      Call GetSourcePalletInfo()
      bSourceReloaded = True
    Else
      If dblQtyToMove = dblSourceAvailQty Then
        lvwI_Source.Items(iCtr).SubItems(3).Text = ""
      Else
        ' A partial move shows the remainder. For example, 10 available and 4 moved leaves 6.
        lvwI_Source.Items(iCtr).SubItems(3).Text = dblSourceAvailQty - dblQtyToMove
      End If

    End If

    txtI_SourceQtyToMove.Text = ""

    'update destination listview
    If txtI_DestinationPalletNo.Text <> m_DestinationPalletInfo_I.PalletNo Or bSourceReloaded Then
      'readjust listview
      Call GetDestinationPalletInfo_I()
    Else
      'if not, add item to listview
      objItem = New ListViewItem()
      iCount = lvwI_Destination.Items.Count() + 1
      ' The source row is cloned before it can be removed below. Its record number, quantity and
      ' grade are then replaced to describe the moved part.
      objItem = lvwI_Source.Items(iCtr).Clone
      With objItem
        .Text = iCount                                  '1=recno
        .SubItems(3).Text = dblQtyToMove
        .SubItems(7).Text = strI_GradeToBeUsed
      End With
      lvwI_Destination.Items.Insert(0, objItem)
    End If

    'DEL the relocated item from source Listview
    If dblQtyToMove = dblSourceAvailQty And Not bSourceReloaded Then
      lvwI_Source.Items.Remove(lvwI_Source.Items(iCtr))
    End If

  End Sub


  ''' <summary>
  ''' Selecting an item line fills the quantity box with its full available quantity as the default
  ''' amount to move.
  ''' </summary>
  Private Sub lvwI_Source_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwI_Source.SelectedIndexChanged
    Dim iCtr As Integer

    If lvwI_Source.SelectedIndices.Count > 0 Then
      iCtr = lvwI_Source.SelectedIndices(0)
      txtI_SourceQtyToMove.Text = lvwI_Source.Items(iCtr).SubItems(3).Text.ToString
      Call modUI.BoldOn(btnI_SourceMoveToDestination)
    End If
  End Sub

  ''' <summary>
  ''' Requests a new pallet number from the server for the client. If it differs from the current
  ''' number, the destination item list is cleared because it showed the old pallet.
  ''' </summary>
  Private Sub btnI_DestinationNewPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnI_DestinationNewPalletNo.Click
    Dim strNewPalletNo As String

    strNewPalletNo = modSQL2K.SP_RF3_GET_NEW_PALLET_NO(txtL_Client.Text, "")

    If strNewPalletNo <> txtI_DestinationPalletNo.Text Then
      txtI_DestinationPalletNo.Text = strNewPalletNo

      'readjust listview and return
      Call lvwI_Destination.Items.Clear()
    End If

  End Sub

#End Region

  Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

    ' The previous page is saved here whenever the page actually changes.
    If m_CurrentTabControlPage <> TabControl1.SelectedIndex Then
      m_PreviousTabControlPage = m_CurrentTabControlPage
    End If
    ' False stops SwitchTabPage from setting SelectedIndex again, since the tab has already
    ' changed.
    Call SwitchTabPage(TabControl1.SelectedIndex, False)

  End Sub

  ''' <summary>
  ''' Sets the two menu items for the target tab and records the current page. Indexes above 4 are
  ''' refused and the previous page is selected again.
  ''' </summary>
  Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer

    If InTargetTabPage > 4 Then
      'New Feature - so for installations not using Automation Serial Tracking, are not able to access 
      'the serial relocation functionality
      TabControl1.SelectedIndex = m_PreviousTabControlPage
      m_CurrentTabControlPage = m_PreviousTabControlPage

      Exit Function
    End If

    Select Case InTargetTabPage
      Case 0
        'Tabpage[Location]:
        MenuItem1.Text = ML_Text("Clear")
        MenuItem2.Text = ""
        MenuItem1.Enabled = True
        MenuItem2.Enabled = False

      Case 1
        'Tabpage[Pallet]:
        MenuItem1.Text = ""
        MenuItem2.Text = ""
        MenuItem1.Enabled = False
        MenuItem2.Enabled = False

      Case 2
        'Tabpage[Item]:
        MenuItem1.Text = ML_Text("Clear")
        MenuItem2.Text = ""
        MenuItem1.Enabled = True
        MenuItem2.Enabled = False

      Case 3
        'Tabpage[Carton]:
        MenuItem1.Text = ""
        MenuItem2.Text = ""
        MenuItem1.Enabled = False
        MenuItem2.Enabled = False

      Case 4
        'Tabpage[Serial]:
        MenuItem1.Text = ""
        MenuItem2.Text = ""
        MenuItem1.Enabled = False
        MenuItem2.Enabled = False

      Case 5

    End Select


    ' When called from code, the previous page is recorded here. Setting SelectedIndex then raises
    ' the change event, which calls back into this method with the flag False.
    If InSetSelectedIndexFlag Then
      m_PreviousTabControlPage = m_CurrentTabControlPage
      TabControl1.SelectedIndex = InTargetTabPage
    End If

    ' The current page is read back from the control, so it matches the tab that is actually
    ' shown.
    m_CurrentTabControlPage = TabControl1.SelectedIndex

  End Function

#Region "Serial Tab Subroutine"

  ''' <summary>
  ''' Same as the Item tab's new-pallet button, but it clears the destination serial list.
  ''' </summary>
  Private Sub btnS_DestinationNewPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_DestinationNewPalletNo.Click
    Dim strNewPalletNo As String

    strNewPalletNo = modSQL2K.SP_RF3_GET_NEW_PALLET_NO(txtL_Client.Text, "")

    If strNewPalletNo <> txtS_DestinationPalletNo.Text Then
      txtS_DestinationPalletNo.Text = strNewPalletNo

      'readjust listview and return
      Call lvwS_Destination.Items.Clear()
    End If

  End Sub

  Private Sub btnS_DestinationGetPalletSerials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_DestinationGetPalletSerials.Click
    If txtS_DestinationPalletNo.Text = "" Then
      modSound.Sound_Error()
      modUI.ErrorMsgBox("Please enter a destination pallet number, " & _
         "or choose a destination pallet from the 'Pallet' tab.", Me.Text)
      Exit Sub
    End If

    Call GetDestinationPalletInfo_S()
  End Sub

  ''' <summary>
  ''' Loads the destination pallet's serials with list mode 2.
  ''' </summary>
  Private Sub GetDestinationPalletInfo_S()
    m_DestinationPalletInfo_S.ListProcessingMode = 2
    m_DestinationPalletInfo_S.Client = txtL_Client.Text
    m_DestinationPalletInfo_S.PalletNo = txtS_DestinationPalletNo.Text
    modUI_WMS.UpdatePalletSerialListView(m_DestinationPalletInfo_S, lvwS_Destination)
  End Sub

  ''' <summary>
  ''' Loads the source pallet's serials with list mode 2, into lvwS_Source.
  ''' </summary>
  Private Sub GetSourcePalletInfo_S()
    m_SourcePalletInfo_S.ListProcessingMode = 2
    m_SourcePalletInfo_S.Client = txtL_Client.Text
    m_SourcePalletInfo_S.PalletNo = txtS_SourcePalletNo.Text
    modUI_WMS.UpdatePalletSerialListView(m_SourcePalletInfo_S, lvwS_Source)
  End Sub

  Private Sub rbS_Source_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbS_Source.CheckedChanged, rbS_Destination.CheckedChanged
    DisplaySerialPanels()
  End Sub

  ''' <summary>
  ''' Shows the chosen serial panel by z-order, as DisplayItemPanels does for the Item tab.
  ''' </summary>
  Private Sub DisplaySerialPanels()
    If rbS_Source.Checked Then
      tabSerial.BackColor = pnlS_Source.BackColor
      pnlS_Source.BringToFront()
      pnlS_Destination.SendToBack()
    Else
      tabSerial.BackColor = pnlS_Destination.BackColor
      pnlS_Destination.BringToFront()
      pnlS_Source.SendToBack()
    End If
  End Sub

  Private Sub lvwS_Source_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwS_Source.SelectedIndexChanged
    Dim iCtr As Integer

    If lvwS_Source.SelectedIndices.Count > 0 Then
      iCtr = lvwS_Source.SelectedIndices(0)
      Call modUI.BoldOn(btnS_SourceMoveToDestination)
    End If
  End Sub

  ''' <summary>
  ''' Relocates one serial from the source pallet to the destination pallet and location through
  ''' SP_RF3_RELOCATE_RELOCATE_SERIAL. On success, the serial is moved between the two lists without
  ''' a reload.
  ''' </summary>
  Private Sub btnS_SourceMoveToDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_SourceMoveToDestination.Click
    Dim iCtr As Integer
    Dim RetCode As Integer
    Dim ErrorMessage As String
    Dim SerialNo As String
    Dim iCount As Integer
    Dim objItem As ListViewItem


    Call BoldOff(btnS_SourceMoveToDestination)

    If lvwS_Source.SelectedIndices.Count < 1 Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please select a serial from the source pallet.", Me.Text)
      Exit Sub
    End If

    If txtS_DestinationPalletNo.Text = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please specify a destination pallet number, " & _
          "or choose a destination pallet from the 'Pallet' tab.", Me.Text)
      Exit Sub
    End If

    'get SerialNo from viewitem
    SerialNo = ""

    ' As on the Item tab, iCtr keeps the first selected index. Column 1 holds the serial number.
    For Each iCtr In lvwS_Source.SelectedIndices
      SerialNo = lvwS_Source.Items(iCtr).SubItems(1).Text.ToString()
      Exit For
    Next

    If SerialNo = "" Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Please select a serial from the source pallet.", Me.Text)
      Exit Sub
    End If

    'by right, more than 1 serial can be selected, but only allow one of them to be relocated at this point
    'now, relocate this serial
    ErrorMessage = ""
    RetCode = SP_RF3_RELOCATE_RELOCATE_SERIAL(txtL_Client.Text, SerialNo, m_DestinationLocation.Warehouse, m_DestinationLocation.Location, _
       txtS_DestinationPalletNo.Text, ErrorMessage)
    If RetCode <> 0 Then
      Call modSound.Sound_Error()
      Call modUI.ErrorMsgBox("Error : " & RetCode.ToString & vbNewLine & vbNewLine & ErrorMessage, Me.Text)
      Exit Sub
    End If

    If RetCode = 0 Then
      'successful addition to database, now update UI
      'with successful relocation, remove serial from source listview
      'and add it to destination listview
      Call modSound.Sound_OK()

      ' The new destination row copies the serial from the source row before that row is removed,
      ' and gets the next record number at the top of the list.
      objItem = New ListViewItem()
      iCount = lvwS_Destination.Items.Count() + 1
      With objItem
        .Text = iCount                                        '1=recno
        .SubItems.Add(lvwS_Source.Items(iCtr).SubItems(1).Text) '2=serialNo
      End With

      lvwS_Destination.Items.Insert(0, objItem)

      lvwS_Source.Items.Remove(lvwS_Source.Items(iCtr))
    End If
  End Sub

  Private Sub btnS_SourceGetPalletSerials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_SourceGetPalletSerials.Click
    If txtS_SourcePalletNo.Text = "" Then
      modSound.Sound_Error()
      modUI.ErrorMsgBox("Please enter a source pallet number, " & _
         "or choose a source pallet from the 'Pallet' tab.", Me.Text)
      Exit Sub
    End If

    Call GetSourcePalletInfo_S()
  End Sub


#End Region

  ''' <summary>
  ''' Passes straight to AddSerialToDestinationPallet without checks of its own.
  ''' </summary>
  Private Sub btnS_DestinationAddSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnS_DestinationAddSerial.Click
    AddSerialToDestinationPallet()
  End Sub

End Class
