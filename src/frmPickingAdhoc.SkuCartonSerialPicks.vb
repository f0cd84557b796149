' Moves stock from the source pallet onto the mobile pallet at the mobile location, either by SKU,
' by whole carton, by part of a carton or by serial number. Each pick checks its inputs, and where
' needed the cached lookups in m_SourcePalletInfo, m_SkuInfo, m_ProductInfo and m_SerialInfo. It
' then finds the matching row in lvwTL_SourcePalletContents and calls a relocation wrapper that
' returns 0 on success. On success it edits the list in place and sets the refresh flags so the
' detail and transaction-location pages reload. PickPartialCarton hands off to PickWholeCarton
' when the quantity takes the whole of a carton's only row, and tells whether that call succeeded
' by checking whether it cleared txtTL_CartonNo.
Imports System.Data.SqlClient
Imports NETRFNamespace.NETCFDeviceFunctions
Imports WMS_RF3_ClassLibrary.clsUtilities
Imports WMS_RF3_ClassLibrary.clsUtilities.PrintDocClientInfo
Imports WMS_RF3.modFunctions
Imports WMS_RF3.modMain
Imports WMS_RF3.modGlobalFunctions
Imports WMS_RF3.modSQL2K
Imports WMS_RF3.modUI
Imports WMS_RF3.modSound
Imports WMS_RF3.modHoldReleaseUOM
Imports WMS_RF3.modStart

Partial Public Class frmPickingAdhoc
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Column positions in the SubItems of each source pallet row. Other columns are read by
    ''' literal index: 1 holds the unit type ("CTN" for cartons), 2 the item no, 3 the quantity, 5
    ''' the carton no, 8 the value passed to the relocation call and 9 the partial group key shown
    ''' in messages.
    ''' </summary>
    Private Const D_LV_GRADE As Integer = 10
    Private Const D_LV_LOT_NO As Integer = 11
    Private Const D_LV_BATCH_NO As Integer = 12
    Private Const D_LV_ITEM_SIZE As Integer = 14
    Private Const D_LV_ITEM_COLOR As Integer = 15
    Private Const D_LV_ITEM_CLASS As Integer = 16

    ''' <summary>
    ''' Relocates one LUOM quantity of the scanned SKU (m_SkuInfo.LUOMQty) from the first source row
    ''' whose item, class, colour, size and origin key matches and which holds at least that
    ''' quantity.
    ''' </summary>
    Private Sub PickSKU()
        Dim iIndex As Integer
        Dim eachLvi As ListViewItem
        Dim iToLocSeq As Integer
        Dim iMatchLvi As Integer
        Dim dQty As Double
        Dim sMsg As String
        Dim sICCS As String
        Dim sExistingICCS As String
        Dim sItemNo As String
        Dim sGrade As String
        Dim bFound As Boolean

        ' Every later step needs a known source pallet, so the user is sent back to tab page 2 on
        ' whichever source field is still missing.
        If Not m_SourcePalletInfo.PalletExists Then
            Sound_Error()
            ErrorMsgBox("Please specify a valid Source Location and Source Pallet.", Me.Text)
            SwitchTabPage(2, True)
            If txtTL_SourceLocation.Text = "" Then
                SetFocusTextbox(txtTL_SourceLocation, False)
            Else
                SetFocusTextbox(txtTL_SourcePalletNo, False)
            End If
            Exit Sub
        End If

        If txtT3_SKUNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a valid SKU No.", Me.Text)
            SetFocusTextbox(txtT3_SKUNo, False)
            Exit Sub
        End If

        ' The SKU lookup is only retargeted when the client or SKU differs, so scanning the same
        ' SKU again reuses the cached record.
        If (m_SkuInfo.Client <> txtH_Client.Text) Or (m_SkuInfo.SkuNo <> txtT3_SKUNo.Text) Then
            m_SkuInfo.Client = txtH_Client.Text
            m_SkuInfo.SkuNo = txtT3_SKUNo.Text
        End If
        If Not m_SkuInfo.RecordExists Then
            Sound_Error()
            ErrorMsgBox("Please enter a valid SKU No.", Me.Text)
            SetFocusTextbox(txtT3_SKUNo, False)
            Exit Sub
        End If

        ' Check if the scanned SKU is in the source carton
        sItemNo = m_SkuInfo.ItemNo
        sICCS = m_SkuInfo.SKUICCS
        sExistingICCS = ""
        ' Starts at -1 and is raised before each row is tested, so after Exit For it holds the
        ' zero-based index of the matched row; a match on the third row leaves 2.
        iToLocSeq = -1
        dQty = m_SkuInfo.LUOMQty
        sGrade = ""

        For Each eachLvi In lvwTL_SourcePalletContents.Items
            iToLocSeq = iToLocSeq + 1

            ' Builds the same item~class~colour~size~origin key as SKUICCS, so the scanned SKU only
            ' matches a row whose five parts are equal, e.g. "A~B~C~D~E".
            sExistingICCS = eachLvi.SubItems(2).Text & "~" & eachLvi.SubItems(D_LV_ITEM_CLASS).Text & "~" & eachLvi.SubItems(D_LV_ITEM_COLOR).Text & "~" & eachLvi.SubItems(D_LV_ITEM_SIZE).Text & "~" & eachLvi.SubItems(D_LV_COUNTRY_ORIGIN).Text

            If (sExistingICCS = sICCS) Then
                ' A row with the right key but too little stock is passed over, e.g. with an LUOM
                ' quantity of 12 a row holding 10 is skipped and a later row holding 24 is used.
                If (CDbl2(eachLvi.SubItems(3).Text) >= dQty) Then
                    iMatchLvi = CInt2(eachLvi.SubItems(8).Text)
                    sGrade = eachLvi.SubItems(D_LV_GRADE).Text
                    bFound = True
                    Exit For
                End If
            End If
        Next

        If Not bFound Then
            Sound_Error()
            ErrorMsgBox("No such SKU " & m_SkuInfo.SkuNo & " or insufficient qty found on source pallet.", Me.Text)
            SetFocusTextbox(txtT3_SKUNo, False)
            Exit Sub
        End If

        If (m_ProductInfo.Client <> txtH_Client.Text) Or (m_ProductInfo.ItemNo <> sItemNo) Then
            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = sItemNo
        End If

        ' Serial-tracked items must be moved one serial at a time, so they are refused here before
        ' any stock is moved.
        If m_ProductInfo.SerialNoFlag = "T" Then

            Sound_Error()
            ErrorMsgBox("SKU " & txtT3_SKUNo.Text & " is of item " & sItemNo & " which has Serial Tracking enabled. Please relocate by Serials.", Me.Text)
            Exit Sub
        End If

        sMsg = ""
        ' The carton argument is blank here, unlike the partial-carton pick. A non-zero result is
        ' shown together with sMsg, and the list is left unchanged.
        iIndex = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtH_Client.Text, iMatchLvi, m_SourcePalletNo, m_MobileLocation.Warehouse, _
            m_MobileLocation.Location, m_MobilePalletNo, dQty, sGrade, sMsg, "", "")

        If iIndex <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & iIndex.ToString & vbCrLf & vbCrLf & sMsg, Me.Text)
            SetFocusTextbox(txtT3_SKUNo, False)
            Exit Sub

        Else
            ' A row holding exactly the picked quantity is removed, and the source fields are
            ' cleared if the list is now empty. Otherwise the quantity shown is reduced, e.g. 24 -
            ' 12 leaves 12.
            If CDbl2(lvwTL_SourcePalletContents.Items(iToLocSeq).SubItems(3).Text) = dQty Then
                lvwTL_SourcePalletContents.Items.RemoveAt(iToLocSeq)
                ClearTrxLocTextboxes()
            Else
                lvwTL_SourcePalletContents.Items(iToLocSeq).SubItems(3).Text = CDbl2(lvwTL_SourcePalletContents.Items(iToLocSeq).SubItems(3).Text) - dQty
            End If

            ' Marks the other pages for reload so they show the new stock, and stops the
            ' empty-pallet message from being shown for the transaction-location page.
            m_DetailPageRefreshRequired = True
            m_TrxLocPageRefreshRequired = True
            m_TrxLocPageShowEmptyPalletMessage = False
            Sound_OK()
            ' The counter and the last-SKU label give the operator a running tally of successful
            ' scans on this page.
            lblT3_SKUCount.Text = CInt2(lblT3_SKUCount.Text) + 1
            lblT3_LastSKUNo.Text = txtT3_SKUNo.Text
            txtT3_SKUNo.Text = ""
            SetFocusTextbox(txtT3_SKUNo, False)

        End If
    End Sub

    ''' <summary>
    ''' Button handler; all checks and the move itself happen in PickSKU.
    ''' </summary>
    Private Sub btnT_PickSKU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT3_PickSKU.Click

        PickSKU()

    End Sub

    ''' <summary>
    ''' Relocates a whole carton, identified by txtTL_CartonNo, onto the mobile pallet through one
    ''' call. It checks no source pallet, because the carton number alone identifies the stock. On
    ''' success the carton field is cleared, and PickPartialCarton relies on that to detect success.
    ''' </summary>
    Private Sub PickWholeCarton()
        Dim sCartonNo As String
        Dim sMsg As String
        Dim iIndex As Integer
        Dim dQty As Double
        Dim iToLocSeq As Integer = -1
        Dim sGrade As String = ""
        Dim sItemNo As String = ""
        Dim sPartialGroupKeySeq As String = ""

        sCartonNo = txtTL_CartonNo.Text
        dQty = 0
        sGrade = ""
        sItemNo = ""
        sPartialGroupKeySeq = ""

        If sCartonNo = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a valid Carton No.", Me.Text)
            SetFocusTextbox(txtTL_CartonNo, False)
            Exit Sub
        End If

        sMsg = ""
        ' The fourth argument is True when the mobile pallet does not yet exist.
        iIndex = SP_RF3A_RELOCATE_RELOCATE_CARTON(txtH_Client.Text, sCartonNo, m_MobilePalletNo, _
            Not m_MobilePalletInfo.PalletExists, m_MobileLocation.Location, "", sMsg)

        If iIndex <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & iIndex.ToString & vbCrLf & vbCrLf & sMsg, Me.Text)
            SetFocusTextbox(txtTL_CartonNo, False)
            Exit Sub
        Else
            m_DetailPageRefreshRequired = True
            m_TrxLocPageRefreshRequired = True
            m_TrxLocPageShowEmptyPalletMessage = False
            Sound_OK()
            txtTL_CartonNo.Text = ""
            SetFocusTextbox(txtTL_CartonNo, False)
        End If
    End Sub

    ''' <summary>
    ''' Relocates a typed quantity of one item from a carton on the source pallet. If that quantity
    ''' is the whole of the carton's only row, it moves the whole carton instead.
    ''' </summary>
    Private Sub PickPartialCarton()
        Dim eachLvi As ListViewItem
        Dim iToLocSeq As Integer
        Dim dAvailQty As Double
        Dim dToPickQty As Double
        Dim iSKUCount As Integer
        Dim iMatchLvi As Integer
        Dim iIndex As Integer
        Dim sMsg As String
        Dim sCartonNo As String
        Dim sItemNo As String
        Dim sGrade As String
        Dim bFound As Boolean
        Dim bWholeCartonPicked As Boolean
        Dim sPartialGroupKeySeq As String

        If Not m_SourcePalletInfo.PalletExists Then
            Sound_Error()
            ErrorMsgBox("Please specify a valid Source Location and Source Pallet.", Me.Text)
            SwitchTabPage(2, True)
            If txtTL_SourceLocation.Text = "" Then
                txtTL_SourceLocation.Focus()
            Else
                txtTL_SourcePalletNo.Focus()
            End If
            Exit Sub
        End If

        iToLocSeq = -1
        sCartonNo = txtT_CartonNo.Text
        ' The quantity is parsed before it is validated; an empty box is rejected separately
        ' below, and a negative value is rejected after that.
        dToPickQty = DecimalValue(txtT_Qty.Text)
        dAvailQty = 0
        sItemNo = txtT_ItemNo.Text
        sGrade = ""
        sMsg = ""
        sPartialGroupKeySeq = ""

        If sCartonNo = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a valid Carton No.", Me.Text)
            txtT_CartonNo.Focus()
            Exit Sub
        End If

        If sItemNo = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a valid Item No.", Me.Text)
            txtT_ItemNo.Focus()
            Exit Sub
        End If

        If txtT_Qty.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a valid Qty.", Me.Text)
            txtT_Qty.Focus()
            Exit Sub
        End If

        If dToPickQty < 0 Then
            Sound_Error()
            ErrorMsgBox("Qty cannot be a Negative number.", Me.Text)
            txtT_Qty.Focus()
            Exit Sub
        End If

        ' Check if the scanned SKU is in the source carton
        For Each eachLvi In lvwTL_SourcePalletContents.Items
            iToLocSeq = iToLocSeq + 1
            ' Only carton rows count. The first row matching both the carton and the item supplies
            ' the internal key, the available quantity, the group key and the grade used by the
            ' move.
            If (eachLvi.SubItems(1).Text = "CTN") And (eachLvi.SubItems(5).Text = sCartonNo) Then
                If (eachLvi.SubItems(2).Text = sItemNo) Then
                    iMatchLvi = CInt2(eachLvi.SubItems(8).Text)
                    dAvailQty = CDbl2(eachLvi.SubItems(3).Text)
                    sPartialGroupKeySeq = eachLvi.SubItems(9).Text
                    sGrade = eachLvi.SubItems(D_LV_GRADE).Text
                    bFound = True

                    ' Shows the matched row's grade, lot, batch, size, colour and class on the
                    ' page so the operator sees which stock is being picked.
                    If txtT_Grade.Text <> sGrade Then txtT_Grade.Text = sGrade
                    If txtT_LotNo.Text <> eachLvi.SubItems(D_LV_LOT_NO).Text Then txtT_LotNo.Text = eachLvi.SubItems(D_LV_LOT_NO).Text
                    If txtT_BatchNo.Text <> eachLvi.SubItems(D_LV_BATCH_NO).Text Then txtT_BatchNo.Text = eachLvi.SubItems(D_LV_BATCH_NO).Text
                    If txtT_ItemSize.Text <> eachLvi.SubItems(D_LV_ITEM_SIZE).Text Then txtT_ItemSize.Text = eachLvi.SubItems(D_LV_ITEM_SIZE).Text
                    If txtT_ItemColor.Text <> eachLvi.SubItems(D_LV_ITEM_COLOR).Text Then txtT_ItemColor.Text = eachLvi.SubItems(D_LV_ITEM_COLOR).Text
                    If txtT_ItemClass.Text <> eachLvi.SubItems(D_LV_ITEM_CLASS).Text Then txtT_ItemClass.Text = eachLvi.SubItems(D_LV_ITEM_CLASS).Text
                    Exit For
                End If
            End If
        Next

        If Not bFound Then
            Sound_Error()
            ErrorMsgBox("No such carton found on source pallet.", Me.Text)
            txtT_CartonNo.Focus()
            Exit Sub
        End If

        ' With 10 available, asking for 12 is rejected, asking for 10 goes on to the whole-carton
        ' check, and asking for 4 skips straight to the item relocation.
        If dToPickQty >= dAvailQty Then
            If (dToPickQty > dAvailQty) Then
                Sound_Error()
                ErrorMsgBox("For partial qty picking, the qty specified must be less than or equal to " & _
                 dAvailQty & " " & sPartialGroupKeySeq & ".", Me.Text)
                txtT_Qty.Focus()
                txtT_Qty.SelectAll()

                Exit Sub
            End If

            ' Check how many SKUs we have for this carton.
            iSKUCount = 0
            ' Counts every carton row for this carton, whatever the item, and stops at two because
            ' only "exactly one" matters.
            For Each eachLvi In lvwTL_SourcePalletContents.Items
                If (eachLvi.SubItems(1).Text = "CTN") And (eachLvi.SubItems(5).Text = sCartonNo) Then
                    iSKUCount = iSKUCount + 1
                    If iSKUCount >= 2 Then
                        Exit For
                    End If
                End If
            Next
            ' With two or more rows in the carton, taking all of one row is still done as an item
            ' relocation, so the carton's other contents stay where they are.
            If iSKUCount = 1 Then
                ' If have exactly 1 SKU, then pick by whole carton.
                txtTL_CartonNo.Text = sCartonNo
                PickWholeCarton()
                ' PickWholeCarton clears the carton field only when the move succeeded.
                If txtTL_CartonNo.Text <> "" Then
                    txtT_CartonNo.Focus()
                    Exit Sub
                End If
                ' Skips the item relocation but still runs the list update below, where the single
                ' row is removed because its quantity equals the picked quantity.
                bWholeCartonPicked = True
            End If
        End If

        If Not bWholeCartonPicked Then
            ' Same cached product lookup and serial-tracking refusal as in PickSKU, reached only
            ' on the item relocation path.
            If (m_ProductInfo.Client <> txtH_Client.Text) Or (m_ProductInfo.ItemNo <> sItemNo) Then
                m_ProductInfo.Client = txtH_Client.Text
                m_ProductInfo.ItemNo = sItemNo
            End If
            If m_ProductInfo.SerialNoFlag = "T" Then
                Sound_Error()
                ErrorMsgBox("The carton's item " & sItemNo & " has Serial Tracking enabled. Please pick by Serial.", Me.Text)
                Exit Sub
            End If

            ' Passes the carton number so the move is limited to that carton's stock of the item.
            iIndex = SP_RF3_RELOCATE_RELOCATE_ITEM2(txtH_Client.Text, iMatchLvi, m_SourcePalletNo, m_MobileLocation.Warehouse, _
                m_MobileLocation.Location, m_MobilePalletNo, dToPickQty, sGrade, sMsg, sCartonNo, "")

            If iIndex <> 0 Then
                Sound_Error()
                ErrorMsgBox("Error : " & iIndex.ToString & vbCrLf & vbCrLf & sMsg, Me.Text)
                txtT_ItemNo.Focus()
                Exit Sub
            End If
        End If

        ' Uses the row index found in the first scan. On the whole-carton path this removes the
        ' carton's only row.
        If CDbl2(lvwTL_SourcePalletContents.Items(iToLocSeq).SubItems(3).Text) = dToPickQty Then
            lvwTL_SourcePalletContents.Items.RemoveAt(iToLocSeq)
            ClearTrxLocTextboxes()
        Else
            lvwTL_SourcePalletContents.Items(iToLocSeq).SubItems(3).Text = CDbl2(lvwTL_SourcePalletContents.Items(iToLocSeq).SubItems(3).Text) - dToPickQty
        End If

        m_DetailPageRefreshRequired = True
        m_TrxLocPageRefreshRequired = True
        m_TrxLocPageShowEmptyPalletMessage = False
        Sound_OK()
        ' Clears this page's inputs and returns focus to the carton field, ready for the next
        ' carton.
        ClearTrx1Page()
        txtT_CartonNo.Focus()
    End Sub

    ''' <summary>
    ''' Acts only once the source list is empty. It blanks the source location and pallet, clears
    ''' the source pallet number held in m_SourcePalletNo and m_SourcePalletInfo, and disables the
    ''' pick buttons.
    ''' </summary>
    Private Sub ClearTrxLocTextboxes()
        If lvwTL_SourcePalletContents.Items.Count = 0 Then
            txtTL_SourceLocation.Text = ""
            txtTL_SourcePalletNo.Text = ""
            m_SourcePalletNo = ""
            m_SourcePalletInfo.PalletNo = ""
            btnTL_PickItem.Enabled = False
            btnTL_PickPallet.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Relocates one serial number to the mobile pallet. It checks, in order, that the serial is
    ''' entered, exists, is not despatched, is in the mobile location's warehouse and is not already
    ''' on the mobile pallet. The first failed check stops the pick.
    ''' </summary>
    Private Sub PickSerial()
        Dim iIndex As Integer
        Dim sMsg As String

        If txtT3_SerialNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Please enter a Serial No.", Me.Text)
            SetFocusTextbox(txtT3_SerialNo, False)
            Exit Sub
        End If

        ' Unlike the SKU lookup, this one is retargeted on every call before SerialExists is read.
        m_SerialInfo.Client = txtH_Client.Text
        m_SerialInfo.SerialNo = txtT3_SerialNo.Text
        If Not m_SerialInfo.SerialExists Then
            Sound_Error()
            ErrorMsgBox("Serial No " & m_SerialInfo.SerialNo & " does not exist.", Me.Text)
            SetFocusTextbox(txtT3_SerialNo, False)
            Exit Sub
        End If

        If m_SerialInfo.SerialStatus = clsSerialInfo.SerialStatusEnum.Despatched Then
            Sound_Error()
            ErrorMsgBox("Serial No " & m_SerialInfo.SerialNo & " is not in the warehouse.", Me.Text)
            SetFocusTextbox(txtT3_SerialNo, False)
            Exit Sub
        End If

        If m_SerialInfo.Warehouse <> m_MobileLocation.Warehouse Then
            Sound_Error()
            ErrorMsgBox("Serial No " & m_SerialInfo.SerialNo & " is in the " & m_SerialInfo.Warehouse & _
                " warehouse, and cannot be relocated to a location in the " & m_MobileLocation.Warehouse & " warehouse.", Me.Text)
            SetFocusTextbox(txtT3_SerialNo, False)
            Exit Sub
        End If

        ' Compared against the mobile pallet number, so moving a serial onto the pallet it already
        ' sits on is refused before any call is made.
        If m_SerialInfo.PalletNo = m_MobilePalletNo Then
            Sound_Error()
            ErrorMsgBox("Serial No " & m_SerialInfo.SerialNo & " is already on pallet """ & m_MobilePalletNo & """.", Me.Text)
            SetFocusTextbox(txtT3_SerialNo, False)
            Exit Sub
        End If

        sMsg = ""
        ' No source pallet or list row is involved. The serial number alone identifies the stock,
        ' so the source list is not edited on success.
        iIndex = SP_RF3A_RELOCATE_RELOCATE_SERIAL(txtH_Client.Text, txtT3_SerialNo.Text, m_MobileLocation.Warehouse, m_MobileLocation.Location, m_MobilePalletNo, sMsg)
        If iIndex <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & iIndex.ToString & vbCrLf & vbCrLf & sMsg, Me.Text)
            SetFocusTextbox(txtT3_SerialNo, False)
            Exit Sub
        End If

        m_DetailPageRefreshRequired = True
        m_TrxLocPageRefreshRequired = True
        m_TrxLocPageShowEmptyPalletMessage = False
        Sound_OK()

        ' Keeps a tally and the last serial moved, mirroring the SKU counters.
        lblT3_SerialCount.Text = CInt2(lblT3_SerialCount.Text) + 1
        lblT3_LastSerialNo.Text = txtT3_SerialNo.Text
        txtT3_SerialNo.Text = ""
        SetFocusTextbox(txtT3_SerialNo, False)
    End Sub

    ''' <summary>
    ''' This handler only shows an information box; it does not call PickSerial and moves no stock.
    ''' </summary>
    Private Sub btnT2_PickSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT3_PickSerial.Click
        InfoMsgBox("Under development.", Me.Text)
    End Sub

    ''' <summary>
    ''' Delegates entirely to CreateSODetails.
    ''' </summary>
    Private Sub btnH_CreateSODetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH_CreateSODetails.Click
        CreateSODetails()

    End Sub

End Class
