Option Explicit On

Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary.clsUtility

Partial Public Class frmPicking2
  Inherits WMS_RF3_ControlLibrary.CSForm

  '********************************************************************************************************************************
  'Methods for Picking Container - Picking Pallet/Loose Qty
  '********************************************************************************************************************************

#Region "Methods- Handles"

#Region "Methods - Detail Processing"

  Private Sub GetPickLineByPointer(ByVal InPtr As Integer)
    '*****************************************************************
    'Function Name: GetPickLineByPointer
    'Descriptions:  Get a record into PickLine object based on input Pointer
    'Date Created:  20080915
    '*****************************************************************

    If InPtr >= m_lvwD_ListviewPrivate.Items.Count Then
      ' Past the last row only m_PickLine is cleared. The attribute pages and screen fields keep
      ' the previous line's values.
      m_PickLine.Clear()
      Exit Sub
    End If

    ClearAttr1Page()
    ClearAttr2Page()
    ClearAttr3Page()
    ClearAttr4Page()

    With m_PickLine
      'Part: Identification (for Query, Confirmation)
      .ItemNo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ITEM_NO).Text
      .ItemDescription = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ITEM_DESCRIPTION).Text

      'Get WaveNo, TaskNo, ActivityNo
      .TaskActivityNo = CInt2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_TASK_ACTIVITY_NO).Text)   'Get TaskActivityNo
      .TaskNo = CInt2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_TASK_NO).Text)
      .ActivityNo = CInt2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ACTIVITY_NO).Text)
      ' GetNextPickLine starts its search from this TaskActivityNo, so loading a line moves the
      ' search start forward.
      m_Previous_TaskActivityNo = .TaskActivityNo

      'Pallet and Location to pick from
      .PalletNoFrom = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PALLET_FROM).Text
      'Zone From
      .ZoneFrom = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ZONE_FROM).Text
      .LocationFrom = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_LOCATION_FROM).Text
      .QtyReq = CDbl2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_QTY_REQ).Text)
      .QtyPicked = CDbl2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_QTY_PICKED).Text)
      ' The balance is not floored at zero. 10 required with 4 picked shows 6, and 10 required
      ' with 12 picked shows -2.
      .QtyBal = .QtyReq - .QtyPicked
      .UOM = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_UOM).Text

      'Dock
      .PalletNoTo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PALLET_TO).Text
      .DespatchStation = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_DESPATCH_STATION).Text

      'Attribute 1 fields
      .Grade = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_GRADE).Text
      .LotNo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_LOT_NO).Text
      .BatchNo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_BATCH_NO).Text
      .CustomLotNo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_CUSTOM_LOT_NO).Text
      .RecNum = CInt2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_REC_NUM).Text)
      .ItemSize = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ITEM_SIZE).Text
      .ItemColor = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ITEM_COLOR).Text
      .ItemClass = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_ITEM_CLASS).Text

      'Attribute 2 fields
      .Supplier = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SUPPLIER).Text
      .Owner = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_OWNER).Text
      .CountryOrigin = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_COUNTRY_ORIGIN).Text

      .PPQPacking = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PPQ_PACKING).Text
      .PPQQty = CDbl2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_PPQ_QTY).Text)

      'Attribute 3 fields
      .PH_UDF1 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_UDF1).Text
      .PH_UDF2 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_UDF2).Text
      .PH_UDF3 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_UDF3).Text
      .PH_UDF4 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_UDF4).Text
      .PH_UDF5 = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_UDF5).Text

      'Attribute 4 fields
      .Remark = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_REMARK).Text

      ' List view dates are read using the user's date format, so they must be stored as text in
      ' that format.
      .ExpiryDate = DBDateFromText(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_EXPIRY_DATE).Text, g_UserProfile.DateFormat)
      .MfgDate = DBDateFromText(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_MFG_DATE).Text, g_UserProfile.DateFormat)

      'SO Line
      '20100602 - Task 234
      .SONo = m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_SO_NO).Text
      .SOLineNo = CInt2(m_lvwD_ListviewPrivate.Items(InPtr).SubItems(D_LV_WO_SO_LINE_NO).Text)  '20090825 - Replaced WO with SO

    End With

    'IF CHANGE TO A DIFFERENT ITEM THEN GET PRODUCT SETUP
    If m_ProductInfo.Client <> txtH_Client.Text Or m_ProductInfo.ItemNo <> m_PickLine.ItemNo Then
      m_ProductInfo.Client = txtH_Client.Text
      m_ProductInfo.ItemNo = m_PickLine.ItemNo

    End If

    With m_PickLine

      Me.txtOI_PalletNoFrom.Text = .PalletNoFrom
      Me.txtOI_ZoneFrom.Text = .ZoneFrom
      Me.txtOI_LocationFrom.Text = .LocationFrom

      Me.txtOI_ItemNo.Text = .ItemNo
      'WMS-1772
      Me.txtOI_QtyToPick.Text = .QtyBal

      Me.lblOI_UOM.Text = .UOM

      ' The task pick tab gets the source fields only. Every other tab fills the quantity tab,
      ' which includes UOM, grade and the serial controls.
      Select Case m_SelectedTrxTab
        Case eTab.Tsk_Pick  'PUT AWAY - 12 - Pick
          'Source

          Me.txtTSK_PalletNo.Text = .PalletNoFrom
          Me.txtTSK_Location.Text = .LocationFrom
          Me.txtTSK_WOZoneFrom.Text = .ZoneFrom   'WAVE1-1138 - 20090729

          'These are required for working back out the Location upon Escape!!!
          m_Location = .LocationFrom

          'Copy from 2B when set up pallet
          If Me.cboTSK_PackPalletNo.Text = "" Then
            Me.cboTSK_PackPalletNo.Text = .PalletNoTo
          End If

        Case Else

          ' An item scanned earlier is kept only if it matches the new line. Otherwise it must be
          ' scanned again.
          If Me.txtTQ_ItemNo.Text <> .ItemNo Then
            Me.txtTQ_ItemNo.Text = ""
          End If

          Me.txtTQ_ItemDescription.Text = .ItemNo & " - " & .ItemDescription
          ' Text has the description appended, so Tag holds the bare item number.
          Me.txtTQ_ItemDescription.Tag = .ItemNo
          Me.txtTQ_WOQtyOpen.Text = .QtyBal
          Me.lblTQ_WOUOM.Text = .UOM

          'Set the Quantity Textbox to match the pick line automatically
          If Me.txtTQ_UOM.Text <> .UOM Then
            If Me.txtTQ_UOM.Text = "" Then
              Me.txtTQ_UOM.Text = .UOM
            Else
              If m_ProductInfo.UOMListIndexOf(txtTQ_UOM.Text) < 0 Then
                Me.txtTQ_UOM.Text = .UOM
              End If
            End If
          End If

          'Compulsory Entries
          'Set the Grade
          Me.txtTQ_Grade.Text = .Grade
          ' A grade starting with "B" ticks bonded status. An empty grade leaves it unticked.
          If Mid(txtTQ_Grade.Text, 1, 1) = "B" Then
            chkTQ_BondedStatus.Checked = True
          Else
            chkTQ_BondedStatus.Checked = False
          End If

          'Source
          Me.txtTQ_WOPalletFrom.Text = .PalletNoFrom
          Me.txtTQ_WOLocationFrom.Text = .LocationFrom
          Me.txtTQ_WOZoneFrom.Text = .ZoneFrom  'WAVE1-1138 - 20090729
          'These are required for working back out the Location upon Escape!!!
          m_Location = .LocationFrom

          If Me.cboTQ_PackPalletNo.Text = "" Then
            Me.cboTQ_PackPalletNo.Text = .PalletNoTo
          End If

          ' Y, T and R make the quantity read-only with the serial button shown. O shows the
          ' button but still allows typing. Any other value hides the button.
          Select Case m_ProductInfo.SerialNoFlag
            Case "Y", "T", "R"
              btnTQ_Serial.Visible = True
              txtTQ_Qty.ReadOnly = True
            Case "O"
              btnTQ_Serial.Visible = True
              txtTQ_Qty.ReadOnly = False
            Case Else
              btnTQ_Serial.Visible = False
              txtTQ_Qty.ReadOnly = False
          End Select

      End Select

      ' The attribute pages are filled whatever tab is selected.
      Me.txtA1_LotNo.Text = .LotNo
      Me.txtA1_BatchNo.Text = .BatchNo
      Me.txtA1_ExpiryDate.DateValue = .ExpiryDate
      Me.txtA1_MfgDate.DateValue = .MfgDate
      Me.txtA1_ItemClass.Text = .ItemClass
      Me.txtA1_ItemColor.Text = .ItemColor
      Me.txtA1_ItemSize.Text = .ItemSize
      Me.txtA1_CountryOrigin.Text = .CountryOrigin
      Me.txtA1_CustomLotNo.Text = .CustomLotNo

      'It is difficult to display the Weights after they are accepted on Detail Lines because the SKUWeights Pick could be for different UOMs.
      'The input value sets m_PickingWeight and we always re-calculate the individual weight components upon entering the Quantity.
      '20091114 Not Currently Displayed - Alternative is to display the OriginalReg Weight etc. from the psttrann record (not now implemented)

      Me.txtA2_CatchWeight.Text = "-NA-"
      Me.txtA2_ItemHeight.Text = "-NA-"
      Me.txtA2_ItemWidth.Text = "-NA-"
      Me.txtA2_ItemDepth.Text = "-NA-"
      Me.txtA2_ItemWeight.Text = "-NA-"
      Me.txtA2_PPQPacking.Text = .PPQPacking
      Me.txtA2_PPQQty.Text = .PPQQty
      Me.txtA2_Supplier.Text = .Supplier
      Me.txtA2_Owner.Text = .Owner

      Me.txtA3_UDF1.Text = .PH_UDF1
      Me.txtA3_UDF2.Text = .PH_UDF2
      Me.txtA3_UDF3.Text = .PH_UDF3
      Me.txtA3_UDF4.Text = .PH_UDF4
      Me.txtA3_UDF5.Text = .PH_UDF5

      Me.txtA4_LineRemark.Text = .Remark

    End With

    ' Pages 1 and 2 ask for acknowledgement based on product flags. Pages 3 and 4 ask only when
    ' their text is non-empty.
    If m_ProductInfo.BatchNoFlag = "Y" Or m_ProductInfo.LotNoFlag = "Y" Or _
      m_ProductInfo.ExpiryDateFlag = "Y" Or m_ProductInfo.MfgDateFlag = "Y" Or _
      m_ProductInfo.ItemSizeFlag = "Y" Or m_ProductInfo.ItemColorFlag = "Y" Or m_ProductInfo.ItemClassFlag = "Y" Or _
      m_ProductInfo.CountryOriginFlag = "Y" Or m_ProductInfo.ItemNoNextLevelChildFlag_Pick = "Y" Then
      ShowAcknowledgeCheckbox(chkA1_Acknowledge)
    Else
      Me.chkA1_Acknowledge.Visible = False
    End If

    If m_ProductInfo.CatchWeightFlag = "Y" Or m_ProductInfo.DimensionsFlag = "Y" Or _
      m_ProductInfo.NonStandardPackFlag = "Y" Or _
      m_ProductInfo.SupplierFlag = "Y" Or m_ProductInfo.OwnerFlag = "Y" Then
      ShowAcknowledgeCheckbox(chkA2_Acknowledge)
    Else
      Me.chkA2_Acknowledge.Visible = False
    End If

    If Me.txtA3_UDF1.Text <> "" Or Me.txtA3_UDF2.Text <> "" Or Me.txtA3_UDF3.Text <> "" Or _
      Me.txtA3_UDF4.Text <> "" Or Me.txtA3_UDF5.Text <> "" Then
      ShowAcknowledgeCheckbox(chkA3_Acknowledge)
    Else
      Me.chkA3_Acknowledge.Visible = False
    End If

    If Me.txtA4_LineRemark.Text <> "" Then
      ShowAcknowledgeCheckbox(chkA4_Acknowledge)
    Else
      Me.chkA4_Acknowledge.Visible = False
    End If


  End Sub

  ''' <summary>
  ''' Finds the first row in list order whose TaskActivityNo is at least the last loaded one and
  ''' that still has a positive balance. List order counts, not the lowest number. With a previous
  ''' value of 5 and rows 3, 5, 7 holding balances 2, 0, 4, the row with 7 is loaded and row 3 is
  ''' skipped.
  ''' </summary>
  Private Sub GetNextPickLine()
    Dim lvw As Integer

    '1 Jun 2010
    'If <F3> "Save and Clear" pressed previously then we will need to refresh the detail page
    'something from down down can't use, such as Picked Qty, Pick Bal Qty
    'since it refresh, will have some change
    If m_tabDetail_Dirty = True Then
      ' The refresh must run before the row count check and the search, because it updates Picked
      ' and Balance and can change the rows.
      RefreshDetailPage()
    End If

    If m_lvwD_ListviewPrivate.Items.Count = 0 Then
      m_PickLine.Clear()
      Exit Sub
    End If

    'Find the next pick line within the same TaskActivityNo that has an un-picked balance

    Dim iFoundPtr As Integer = -1
    Dim iActivityNo As Integer
    Dim dBal, dQtyReq, dQtyPicked As Double

    For lvw = 0 To m_lvwD_ListviewPrivate.Items.Count - 1

      iActivityNo = CInt2(m_lvwD_ListviewPrivate.Items(lvw).SubItems(D_LV_TASK_ACTIVITY_NO).Text)   'Get TaskActivityNo
      If iActivityNo >= m_Previous_TaskActivityNo Then
        '20080910 Find the first line with unpicked balance
        dQtyReq = CDbl2(m_lvwD_ListviewPrivate.Items(lvw).SubItems(D_LV_QTY_REQ).Text)
        dQtyPicked = CDbl2(m_lvwD_ListviewPrivate.Items(lvw).SubItems(D_LV_QTY_PICKED).Text)
        dBal = dQtyReq - dQtyPicked
        If dBal > 0 Then
          iFoundPtr = lvw
          Exit For
        End If
      End If
    Next lvw

    If iFoundPtr < 0 Then
      ' When nothing qualifies, row 0 is loaded even if it is fully picked. Its balance then shows
      ' as 0 or less.
      iFoundPtr = 0   'All picked so set the Pointer to the FIRST record
    End If

    GetPickLineByPointer(iFoundPtr)

    ' This runs after the line is loaded, so the scanned item is cleared even when it matched.
    txtTQ_ItemNo.Text = ""  'Remove the Item in the textbox 20080219

    '1. Auto Assign of Items Without ID
    '2. SO Picking Only
    '3. Detail Screen
    '4. Current Pallet No is blank 
    '5. Current Location is Blank
    'IF SO not yet started to pick for current Item (no qty pick yet)

    'Auto assign pallet when Iterate to next line.
    If rbH_PickBySO.Checked = True And txtTQ_WOLocationFrom.Text = "" And txtTQ_WOPalletFrom.Text = "" Then
      GetSOLineMatchingPallet()
    End If

  End Sub
#End Region

#Region "Msgboxes"


#End Region

#Region "TextBoxes"

  ''' <summary>
  ''' Enter on a blank SO number is ignored, so no load happens without an order.
  ''' </summary>
  Private Sub txtH_SONo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_SONo.KeyUp

    '20100503
    ' Desc - Issue: entered SO and then hit Enter
    '  This will get triggered
    If e.KeyCode = Keys.Enter Then
      If txtH_SONo.Text <> "" Then
        GetRecord()
      End If
    End If

  End Sub

  Private Sub txtH_WONo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_WONo.KeyUp
    If e.KeyCode = Keys.Enter Then
      If txtH_WONo.Text <> "" Then
        GetRecord()
      End If
    End If
  End Sub

#End Region

#Region "ComboBoxes"


#End Region

#Region "Listviews"


#End Region

#Region "PictureBoxes"


#End Region

#Region "Checkboxes"

#End Region

#Region "Buttons"
  '20080915 Replaced btnTQ_Item_Click
  '****************************************************************************************************************
  'Tab QtyPickedAll - Location Selection
  '****************************************************************************************************************
  Private Sub btnTQ_Location_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_Location.Click

    ' In WO mode this lookup does nothing.
    If rbH_PickByWO.Checked = True Then

      Exit Sub

    End If

    'Normally returns to QtyPickedAll
    m_LastActiveControlName = DirectCast(sender, Button).Name
    ' The lookup is limited to the client, the SO and the current line's TaskActivityNo. If no
    ' line is loaded, that is the value left by Clear.
    g_frmPopup.PopupPickSOLineMatchingPallets(Me, Me.txtTQ_Location, txtH_Client.Text, txtH_SONo.Text, m_PickLine.TaskActivityNo)

  End Sub

#Region "Pick - Select Item BUtton"
  '****************************************************************************************************************
  'Task Pick:  Pick the Current Line
  '****************************************************************************************************************
  Private Sub btnTQ_Pick_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_Pick.Click
    PickItem()

  End Sub
#End Region

  Private Sub btnT_UOM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_UOM.Click, btnTSK_UOM.Click

    m_LastActiveControlName = CType(sender, Button).Name

    Select Case m_LastActiveControlName
      Case "btnTQ_UOM"
        'Pick and Pack3 for Target Pallet
        g_frmPopup.PopupItemUOM(Me, Me.txtTQ_UOM, txtH_Client.Text, txtTQ_ItemNo.Text)
      Case "btnTSK_UOM"
        g_frmPopup.PopupItemUOM(Me, Me.txtTSK_UOM, txtH_Client.Text, txtTSK_ItemNo.Text)
      Case Else

    End Select
  End Sub

  Private Sub txtH_CustomerName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtH_CustomerName.TextChanged

  End Sub

  Private Sub btnTQ_Item_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_Item.Click
    m_PreviousTabControlPage = m_CurrentTabControlPage
    SwitchTabPage(eTab.Tq_QtyPickedAll, True)
  End Sub

  Private Sub txtTQ_PalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_PalletNo.KeyUp
    'WMS-861 Can now Pick Loose Items directly to a packing container 
    'If the Palletno is Blank then it will go to the qty box

    If e.KeyCode = Keys.Enter Then
      ' A blank pallet is accepted only for WO picking when the client allows a blank location.
      ' Focus then goes straight to quantity.
      If txtTQ_PalletNo.Text = "" And rbH_PickByWO.Checked = True And (m_ClientInfo.PickByWOAllowBlankLocationFlag = "Y") Then

        SetFocusTextbox(txtTQ_Qty, False)
        Exit Sub

      End If
      'WMSRF-435 : This check should happen only if the Picking Task is scanned from source location
      If txtTQ_PalletNo.Text <> txtTQ_WOPalletFrom.Text Then

        'WMS-1603 20091109 
        'If location scanned as pallet and it is the location from the current task then take the Palletno from the task
        If txtTQ_PalletNo.Text = txtTQ_Location.Text And m_Location = txtTQ_WOLocationFrom.Text Then

          txtTQ_PalletNo.Text = txtTQ_WOPalletFrom.Text

        Else
          Sound_Error()
          ErrorMsgBox("Item must be taken from pallet " & txtTQ_WOPalletFrom.Text & "!", "Error!")
          SetFocusTextbox(txtTQ_PalletNo, False)
          txtTQ_PalletNo.SelectAll()
          Exit Sub
        End If
      End If
      SetFocusTextbox(txtTQ_Qty, False)
    End If

  End Sub

  Private Sub btnTQ_QtyBal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTQ_QtyBal.Click

    m_LastActiveControlName = DirectCast(sender, Button).Name

    ' Calculate runs before Show so the form opens with values already computed. It works from the
    ' open quantity and the order UOM, not from what the user typed.
    m_frmQueryWholeLoose = CType(OpenForm("frmQueryWholeLoose", True), frmQueryWholeLoose)
    m_frmQueryWholeLoose.Client = txtH_Client.Text
    m_frmQueryWholeLoose.ItemNo = m_PickLine.ItemNo
    m_frmQueryWholeLoose.InUOM = lblTQ_WOUOM.Text
    m_frmQueryWholeLoose.InQty = CDbl2(txtTQ_WOQtyOpen.Text)
    m_frmQueryWholeLoose.Calculate()
    m_frmQueryWholeLoose.Show()
    m_frmQueryWholeLoose.BringToFront()
  End Sub


#End Region

#End Region

#Region "Methods - Intellisense"

#End Region

#Region "Methods - Processing"

  ''' <summary>
  ''' Enter on a blank client does nothing.
  ''' </summary>
  Private Sub txtH_Client_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtH_Client.KeyUp

    If e.KeyCode = Keys.Enter Then
      If txtH_Client.Text = "" Then
        Exit Sub
      End If
      'We have to re-Get the ClientInfo record if it has changed
      If txtH_Client.Text <> m_ClientInfo.Client Then

        ' On an inactive client the code resets Client to "" so the next Enter re-checks the same
        ' text instead of skipping the check.
        m_ClientInfo.Client = txtH_Client.Text
        If m_ClientInfo.IsActive = False Then
          Sound_Error()
          ErrorMsgBox(m_ClientInfo.Client & " is " & m_ClientInfo.Status, Me.Text)
          m_ClientInfo.Client = ""
          SetFocusTextbox(txtH_Client, False)
          Exit Sub
        Else
          RememberClient(txtH_Client.Text)
        End If
      End If

      ' Focus moves to the order number only when it is empty, so an order already entered is left
      ' alone.
      If rbH_PickBySO.Checked = True Then
        If txtH_SONo.Text = "" Then
          SetFocusTextbox(txtH_SONo, False)
        End If
      Else
        If txtH_WONo.Text = "" Then
          SetFocusTextbox(txtH_WONo, False)
        End If
      End If
    End If
  End Sub

#Region "Methods - Pick By SO Task Pick Tab"

  Private Sub btnTSK_Location_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTSK_Location.Click


    'WAVE1-723 - 20090729 - If the pick is by WO, Skip this process (no need to get the location to pick) and switch back to the automatic alligator pick line 
    If rbH_PickByWO.Checked = True Then

      'WAVE1-1138 - 20091005 - Get the Detail to be Picked from current Pick Line
      m_PreviousTabControlPage = m_CurrentTabControlPage
      SwitchTabPage(eTab.Tq_QtyPickedAll, True)

      Exit Sub

    End If

    'WAVE1-1138 - 20090910 - This process is all by SO Picking. If Pick Line is not selected exit with error
    If m_PickLine.ItemNo = "" Then
      Sound_Error()
      ErrorMsgBox("Please select a Sales Detail line.", Me.Text)

      'WAVE1-1138 - 20091005 - Get the Detail to be Picked from current Pick Line
      m_PreviousTabControlPage = m_CurrentTabControlPage
      SwitchTabPage(eTab.Tq_QtyPickedAll, True)
      Exit Sub
    End If

    'Normally returns to tabTSK_TaskPick PickLocation
    m_LastActiveControlName = DirectCast(sender, Button).Name
    g_frmPopup.PopupPickSOLineMatchingPallets(Me, Me.txtTSK_Location, txtH_Client.Text, txtH_SONo.Text, m_PickLine.TaskActivityNo)
  End Sub

  Private Sub btnTSK_PalletFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTSK_PalletFrom.Click

    'WAVE1-723 - 20090729 - If the pick is by WO, Skip this process (no need to get the pallet to pick) and switch back to the automatic alligator pick line 
    If rbH_PickByWO.Checked = True Then

      'WAVE1-1138 - 20091005 - Get the Detail to be Picked from current Pick Line
      m_PreviousTabControlPage = m_CurrentTabControlPage
      SwitchTabPage(eTab.Tq_QtyPickedAll, True)

      Exit Sub

    End If

    'WMSRF-550 Enforce Location to be scanned first if the module level setting is set to "Y" (Mandatory)

    If txtTSK_Location.Text = "" Then
      Sound_Error()
      ErrorMsgBox("Location must be specified!", Me.Text)
      Exit Sub

    End If
    ' With check digits on, the typed text is not enough. m_PickingLocation must hold a location
    ' whose status is AVAIL.
    If g_WarehouseInfo.CheckDigit_Flag = "Y" And (m_PickingLocation.Location = "" Or m_PickingLocation.AvailStatus <> "AVAIL") Then
      Sound_Error()
      ErrorMsgBox("Location with valid checkdigit must be specified!", Me.Text)
      Exit Sub
    End If

    'Normally returns to tabTSK_TaskPick PickLocation
    m_LastActiveControlName = DirectCast(sender, Button).Name
    g_frmPopup.PopupPickSOLineMatchingPallets(Me, Me.txtTSK_PalletNo, txtH_Client.Text, txtH_SONo.Text, m_PickLine.TaskActivityNo)

  End Sub

  ''' <summary>
  ''' When Panel_TSK is disabled, each press clears one field in this order: pallet, then location
  ''' with its zone, then pack pallet. Focus goes to the field just cleared.
  ''' </summary>
  Private Sub btnTSK_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTSK_Clear.Click
    'Clear the pallet-tray box

    If Panel_TSK.Enabled = True Then
      'Clear PackingTray Mode BtnABC SOREF and Pallet
      txtTSK_SkuNo.Text = ""
      lvwTSK_Listview.Items.Clear()
    Else

      If txtTSK_PalletNo.Text <> "" Then
        txtTSK_PalletNo.Text = ""
        SetFocusTextbox(txtTSK_PalletNo, False)
      ElseIf txtTSK_Location.Text <> "" Then
        txtTSK_Location.Text = ""
        txtTSK_WOZoneFrom.Text = ""
        SetFocusTextbox(txtTSK_Location, False)

      ElseIf Me.cboTSK_PackPalletNo.Text <> "" Then
        Me.cboTSK_PackPalletNo.Text = ""
        ' The selection is reset as well as the text so no list entry stays selected.
        Me.cboTSK_PackPalletNo.SelectedIndex = -1
        Me.cboTSK_PackPalletNo.Focus()

      End If
    End If
  End Sub


#End Region

#End Region

End Class
