' Drives the stock count form's tab pages and its product item number entry. SwitchTabPage adjusts
' the two soft-key menu items for the target page, checks that the fields the page needs are
' filled, and moves focus to the first blank field, reverting the tab when a check fails.
' PreviousTabControlPage and CurrentTabControlPage are shared with the rest of the form. Setting
' TabControl1.SelectedIndex raises SelectedIndexChanged, which calls SwitchTabPage again. Pressing
' Enter in the item number box resolves the scan to a product, falling back to a SKU, then resets
' and enables the attribute pages through txtTQ_ItemNo_PostProcessing.
Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary
Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"

#End Region

#Region "Controls"

#End Region

#Region "General Function"

    'Purpose: Handles switching of TabControl1 TabPage
    'Input  : Integer
    'Output : Integer
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer

        ' Takes a page index; when InSetSelectedIndexFlag is False it only applies menus, checks
        ' and focus, leaving the tab switch to the caller. The early-exit paths return without
        ' updating CurrentTabControlPage.
        Const FuncName As String = "SwitchTabPage"

        Dim l_lngRtn As Integer

        'If selecting tab page more than 9, select previous page
        If InTargetTabPage > 9 Then
            ' Any index above 9 is refused by restoring the previous page and recording it as
            ' current, so PreviousTabControlPage must already hold a valid page.
            TabControl1.SelectedIndex = PreviousTabControlPage
            CurrentTabControlPage = PreviousTabControlPage

        Else
            ' Pages 1, 3 and 6 to 9 need both the client and the stock count number. Pages 4 and 5
            ' need a location and a pallet instead.
            Select Case InTargetTabPage
                ' Page 0 offers only the "Get" soft key; the left menu item is blanked and
                ' disabled.
                Case 0
                    MenuItem1.Text = ""
                    MenuItem2.Text = "Get"
                    MenuItem1.Enabled = False
                    MenuItem2.Enabled = True

                Case 1

                    'Value validation
                    If txtN_Client.Text = "" Or txtN_StockCountNo.Text = "" Then
                        ' Exit Function here skips the SelectedIndex assignment below, so the tab
                        ' control stays on the page the user came from.
                        TabControl1.SelectedIndex = PreviousTabControlPage
                        Exit Function
                    End If

                    MenuItem1.Text = ""
                    MenuItem2.Text = ""
                    MenuItem1.Enabled = False
                    MenuItem2.Enabled = False

                Case 2
                    ' Page 2 is the only page whose menu items read "SKU" and "Serial", and they
                    ' are not passed through ML_Text.
                    MenuItem1.Text = "SKU"
                    MenuItem2.Text = "Serial"
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 3
                    'Value validation
                    If txtN_Client.Text = "" Or txtN_StockCountNo.Text = "" Then
                        TabControl1.SelectedIndex = PreviousTabControlPage
                        Exit Function
                    End If


                    ' Menu captions go through ML_Text on pages 3 to 9, while pages 0 to 2 use
                    ' fixed literals.
                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                    ' Focus goes to the first blank field in entry order: location, pallet, item,
                    ' grade, UOM. When all are filled, quantity gets focus.
                    If txtTQ_Location.Text = "" Then
                        SetFocusTextbox(txtTQ_Location, False)
                    ElseIf cboTQ_PalletNo.Text = "" Then
                        cboTQ_PalletNo.Focus()
                    ElseIf txtTQ_ItemNo.Text = "" Then
                        SetFocusTextbox(txtTQ_ItemNo, False)
                    ElseIf txtTQ_Grade.Text = "" Then
                        SetFocusTextbox(txtTQ_Grade, False)
                    ElseIf txtTQ_UOM.Text = "" Then
                        SetFocusTextbox(txtTQ_UOM, False)
                    Else
                        SetFocusTextbox(txtTQ_Qty, False)
                    End If

                Case 4
                    ' If the location or pallet is blank, the page is refused: the user hears an
                    ' error, sees a message, and is sent to page 3 with focus on the missing
                    ' field.
                    If txtTQ_Location.Text = "" Then
                        Sound_Error()
                        ErrorMsgBox("Location being stock counted must be specified.", Me.Text)
                        SetFocusTextbox(txtTQ_Location, False)
                        ' The fallback is always page 3, the page that holds location and pallet,
                        ' not PreviousTabControlPage.
                        TabControl1.SelectedIndex = 3
                        Exit Function
                    ElseIf cboTQ_PalletNo.Text = "" Then
                        Sound_Error()
                        ErrorMsgBox("Pallet being stock counted must be specified.", Me.Text)
                        cboTQ_PalletNo.Focus()
                        TabControl1.SelectedIndex = 3
                        Exit Function
                    Else
                        MenuItem1.Text = ML_Text("Clear")
                        MenuItem2.Text = ML_Text("Back")
                        MenuItem1.Enabled = True
                        MenuItem2.Enabled = True
                    End If
                    ' Unlike the other focus calls, this one passes True as the second argument to
                    ' SetFocusTextbox.
                    SetFocusTextbox(txtTSK_SkuNo, True)

                Case 5
                    ' Same location and pallet guard as page 4, but focus ends in the serial
                    ' number box.
                    If txtTQ_Location.Text = "" Then
                        Sound_Error()
                        ErrorMsgBox("Location being stock counted must be specified.", Me.Text)
                        SetFocusTextbox(txtTQ_Location, False)
                        TabControl1.SelectedIndex = 3
                        Exit Function
                    ElseIf cboTQ_PalletNo.Text = "" Then
                        Sound_Error()
                        ErrorMsgBox("Pallet being stock counted must be specified.", Me.Text)
                        cboTQ_PalletNo.Focus()
                        TabControl1.SelectedIndex = 3
                        Exit Function
                    Else
                        MenuItem1.Text = ML_Text("Clear")
                        MenuItem2.Text = ML_Text("Back")
                        MenuItem1.Enabled = True
                        MenuItem2.Enabled = True
                    End If
                    SetFocusTextbox(txtTS_SerialNo, True)

                Case 6
                    'Value validation
                    If txtN_Client.Text = "" Or txtN_StockCountNo.Text = "" Then
                        TabControl1.SelectedIndex = PreviousTabControlPage
                        Exit Function
                    End If


                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                    ' Each call focuses the box only if it is enabled and blank; Exit Select stops
                    ' at the first one. Example: if the batch number is filled but an enabled lot
                    ' number is empty, the lot number gets focus and later boxes are not checked.
                    If FocusUnfilledAttribute(txtA1_BatchNo) < 0 Then ' Batch No.
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA1_LotNo) < 0 Then ' Lot No.
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA1_ExpiryDate) < 0 Then ' Expiry Date
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA1_MfgDate) < 0 Then ' Manufacturing Date
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA1_ItemSize) < 0 Then ' Item Size
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA1_ItemColor) < 0 Then ' Item Colour
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA1_ItemClass) < 0 Then ' Item Class
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA1_CountryOrigin) < 0 Then ' Country Origin
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA1_CustomLotNo) < 0 Then ' Custom Lot No.
                        Exit Select
                    End If

                Case 7
                    'Value validation
                    If txtN_Client.Text = "" Or txtN_StockCountNo.Text = "" Then
                        TabControl1.SelectedIndex = PreviousTabControlPage
                        Exit Function
                    End If

                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                    ' Same first-blank search as page 6, applied to the page 7 attribute boxes.
                    If FocusUnfilledAttribute(txtA2_CatchWeight) < 0 Then ' Catch Weight
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA2_ItemHeight) < 0 Then ' Item Height
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA2_ItemWidth) < 0 Then ' Item Width
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA2_ItemDepth) < 0 Then ' Item Depth
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA2_ItemWeight) < 0 Then ' Item Weight
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA2_PPQPacking) < 0 Then ' PPQ Packing
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA2_PPQQty) < 0 Then ' PPQ Quantity
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA2_Supplier) < 0 Then ' Supplier
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA2_Owner) < 0 Then ' Owner
                        Exit Select
                    End If

                Case 8
                    'Value validation
                    If txtN_Client.Text = "" Or txtN_StockCountNo.Text = "" Then
                        TabControl1.SelectedIndex = PreviousTabControlPage
                        Exit Function
                    End If

                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                    ' Same first-blank search, over the five user-defined boxes on page 8.
                    If FocusUnfilledAttribute(txtA3_UDF1) < 0 Then ' UDF1
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA3_UDF2) < 0 Then ' UDF2
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA3_UDF3) < 0 Then ' UDF3
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA3_UDF4) < 0 Then ' UDF4
                        Exit Select
                    End If
                    If FocusUnfilledAttribute(txtA3_UDF5) < 0 Then ' UDF5
                        Exit Select
                    End If

                Case 9
                    'Value validation
                    If txtN_Client.Text = "" Or txtN_StockCountNo.Text = "" Then
                        TabControl1.SelectedIndex = PreviousTabControlPage
                        Exit Function
                    End If

                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                    ' Page 9 has one box, so the line remark always gets focus.
                    SetFocusTextbox(txtA4_LineRemark, False)

            End Select

            'Set SelectedIndex here (this triggers SelectedIndexChanged which causes recursive call to this function)
            If InSetSelectedIndexFlag = True Then
                ' Previous is saved before SelectedIndex changes, because the assignment raises
                ' SelectedIndexChanged and re-enters this function. Afterwards
                ' CurrentTabControlPage is read back from the control rather than taken from
                ' InTargetTabPage.
                PreviousTabControlPage = CurrentTabControlPage
                TabControl1.SelectedIndex = InTargetTabPage
            End If

            'Set current tab page
            CurrentTabControlPage = TabControl1.SelectedIndex

        End If

    End Function

    'Purpose: Check whether attribute field is displayed, enabled and left blank for user filling in
    'Return : < 0 : field is left blank
    '           0 : attribute disabled or filled-in
    Private Function FocusUnfilledAttribute(ByRef InTextbox As TextBox) As Integer
        ' Returns 0 unless the box is enabled and empty. In that case it takes focus and -1 is
        ' returned, so callers can stop at the first box needing input. Disabled boxes are skipped
        ' even when empty.
        FocusUnfilledAttribute = 0

        If InTextbox.Enabled = True And InTextbox.Text = "" Then
            InTextbox.Focus()
            FocusUnfilledAttribute = -1
        End If
    End Function

#End Region

#Region "Transaction Tab Page"

    'Purpose: Process KeyUp event for txtTQ_ItemNo
    Private Sub txtTA_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTQ_ItemNo.KeyUp

        ' Handles only Enter in the item number box. Steps run in order: input normalising, data
        ' identifier check, check digit, GS1-128 parse, then product lookup with SKU fallback. Any
        ' failure sounds an error and leaves focus in the box.
        Dim intRtn As Integer = 0
        Dim strMsgText As String = ""

        If e.KeyCode = Keys.Enter Then

            ProcessText2(txtTQ_ItemNo)
            ' The text is captured after ProcessText2 but before DI_ProcessProductText, so error
            ' messages quote what was scanned rather than the stripped value.
            strMsgText = txtTQ_ItemNo.Text
            ' A result of -1 means the required data identifier prefix was missing. Any other
            ' non-zero result means no valid item number was found.
            intRtn = DI_ProcessProductText(txtTQ_ItemNo, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode, m_ClientInfo.Client)

            If intRtn <> 0 Then
                Sound_Error()
                If intRtn = -1 Then
                    ErrorMsgBox("""" & strMsgText & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
                Else
                    ErrorMsgBox("""" & strMsgText & """ does not contain a valid Product Item Number!", Me.Text)
                End If
                SetFocusTextbox(txtTQ_ItemNo, False)
                Exit Sub
            End If

            ' An empty box after identifier processing ends handling silently, with no message.
            If txtTQ_ItemNo.Text = "" Then
                Exit Sub
            End If

            'Verify item number check digit (if enabled) ---------------------------------------
            If m_ClientInfo.ProductCheckdigitFlag = "Y" Or _
                    m_ClientInfo.ProductCheckdigitFlag = "T" Then

                ' A flag of "T" passes True as the third argument; "Y" passes False. Any other
                ' flag skips verification entirely.
                Dim strItemNo As String = txtTQ_ItemNo.Text
                Dim blnRtn As Boolean = clsCheckdigit.VerifyCheckdigit(strItemNo, _
                                                         m_ClientInfo.SerialCheckdigitType, _
                                                         CBool(IIf(m_ClientInfo.ProductCheckdigitFlag = "T", True, False)))
                If blnRtn = False Then
                    Sound_Error()

                    'Prompt error msg
                    ErrorMsgBox(txtTQ_ItemNo.Text & " Checkdigit Error!", Me.Text)

                    'Clear Item No. and put focus in Item No. textbox
                    txtTQ_ItemNo.Text = ""
                    SetFocusTextbox(txtTQ_ItemNo, False)
                    Exit Sub
                Else
                    ' If the verify call left a different value in strItemNo, that value replaces
                    ' the box text; per the existing note, the check digit is removed.
                    If strItemNo <> txtTQ_ItemNo.Text Then
                        txtTQ_ItemNo.Text = strItemNo       'Remove checkdigit
                    End If
                End If

            End If
            '------------------------------------------------------------------------------------------------------------

            If clsGS1_128.ProcessingEnabled = True Then
                'GS1-128 process routine only if GS1-128 processing is enabled for client
                clsGS1_128.Parse(txtTQ_ItemNo.Text)
                ' The box text is rewritten from the GS1-128 parse before the lookup, so the
                ' lookup uses the parsed value rather than the raw barcode.
                clsGS1_128.UpdateItemNoTextBox(txtTQ_ItemNo)
            End If

            ' Setting Client and ItemNo comes before reading RecordExists, so the existence check
            ' applies to this client and item pair.
            m_ProductInfo.Client = txtN_Client.Text
            m_ProductInfo.ItemNo = txtTQ_ItemNo.Text

            If m_ProductInfo.RecordExists = False Then
                'if not product then try SKU

                m_SKUInfo.Client = txtN_Client.Text
                ' When no product matches, the same text is tried as a SKU number for the same
                ' client.
                m_SKUInfo.SkuNo = txtTQ_ItemNo.Text
                If m_SKUInfo.RecordExists = False Then
                    '-------If sku or barcode not exist, set the txtbox empty
                    m_ProductInfo.ItemNo = ""
                    m_SKUInfo.SkuNo = ""
                    Sound_Error()
                    ErrorMsgBox("No such Item No defined.", Me.Text)
                    SetFocusTextbox(txtTQ_ItemNo, False)

                    Exit Sub
                Else
                    'If SKU, convert to Item No.
                    txtTQ_ItemNo.Text = m_SKUInfo.ItemNo
                    ' A SKU hit is turned into its product item number, so the rest of the handler
                    ' works on the product.
                    m_ProductInfo.ItemNo = m_SKUInfo.ItemNo
                End If
            End If

            ' The resolved item number is written back after ClearFields_TQ, so it is what the box
            ' shows when post-processing starts.
            ClearFields_TQ()
            txtTQ_ItemNo.Text = m_ProductInfo.ItemNo

            Call txtTQ_ItemNo_PostProcessing()

            ' GS1-128 attributes are applied only after post-processing. Post-processing clears
            ' the attribute pages, so applying them earlier would have them wiped. Each textbox is
            ' paired with its product flag.
            If clsGS1_128.ProcessingEnabled = True Then
                'GS1-128 process routine only if GS1-128 processing is enabled for client
                clsGS1_128.UpdateAttributeTextboxes(txtA1_BatchNo, m_ProductInfo.BatchNoFlag, _
                                                 txtA1_LotNo, m_ProductInfo.LotNoFlag, _
                                                 txtA1_MfgDate, m_ProductInfo.MfgDateFlag, _
                                                 txtA1_ExpiryDate, m_ProductInfo.ExpiryDateFlag)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs once a product is resolved. It resets the attribute pages, enables them from the
    ''' product's flags, and picks the next field for focus. Every exit records the chosen control
    ''' in g_FocusControl.
    ''' </summary>
    Private Sub txtTQ_ItemNo_PostProcessing()

        'Clear pre-populated attribute fields
        Call ClearAttr1Page()
        ' All four attribute pages are cleared before EnableTextBoxesFromProductAttr, so values
        ' from a previous item do not carry over.
        Call ClearAttr2Page()
        Call ClearAttr3Page()
        Call ClearAttr4Page()

        'Enable attribute text fields according to attribute flags for item number
        Call EnableTextBoxesFromProductAttr(txtTQ_ItemNo)

        ' Only an "ACTIVE" product moves past the item field; any other status leaves focus on the
        ' item number.
        If m_ProductInfo.Status <> "ACTIVE" Then
            SetFocusTextbox(txtTQ_ItemNo, False)
            g_FocusControl = txtTQ_ItemNo
            Exit Sub
        End If

        ' Grade is checked before UOM, so a blank grade stops processing and UOM is not defaulted.
        If txtTQ_Grade.Text = "" Then
            'If grade is not set then set focus on Grade field
            SetFocusTextbox(txtTQ_Grade, False)
            g_FocusControl = txtTQ_Grade
            Exit Sub
        End If

        '-If default UOM is not allowed, set focus on UOM field
        'Check if UOM is keyed in
        If txtTQ_UOM.Text = "" Then
            ' A blank UOM, or one not in the product's UOM list, is replaced by the lowest UOM.
            ' Example: a keyed UOM that UOMListIndexOf returns as -1 for is overwritten.
            txtTQ_UOM.Text = m_ProductInfo.LowestUOM

        'Check if UOM keyed in exists in product
        ElseIf m_ProductInfo.UOMListIndexOf(txtTQ_UOM.Text) < 0 Then
            txtTQ_UOM.Text = m_ProductInfo.LowestUOM
        End If

        'If UOM is not found (i.e. does not exist), then set focus on UOM field
        If txtTQ_UOM.Text = "" Then
            ' This happens only when the product has no lowest UOM, which leaves the box blank
            ' after defaulting.
            SetFocusTextbox(txtTQ_UOM, False)
            g_FocusControl = txtTQ_UOM
            Exit Sub
        End If

        'Enable and set SKU attribute if SKU is the same as product item
        If m_SKUInfo.ItemNo = m_ProductInfo.ItemNo Then
            ' SKU size, colour and class are copied only when the SKU belongs to this product.
            ' Only non-blank values are copied, and each copied box is also enabled.
            If m_SKUInfo.ItemSize <> "" Then
                EnableTextbox(txtA1_ItemSize, True)
                txtA1_ItemSize.Text = m_SKUInfo.ItemSize
            End If

            If m_SKUInfo.ItemColor <> "" Then
                EnableTextbox(txtA1_ItemColor, True)
                txtA1_ItemColor.Text = m_SKUInfo.ItemColor
            End If

            If m_SKUInfo.ItemClass <> "" Then
                EnableTextbox(txtA1_ItemClass, True)
                txtA1_ItemClass.Text = m_SKUInfo.ItemClass
            End If
        End If

        If m_ProductInfo.SerialNoFlag = "Y" Or m_ProductInfo.SerialNoFlag = "T" Then
        End If

        ' If everything is OK, go to Qty field
        SetFocusTextbox(txtTQ_Qty, False)
        ' Reaching here means status, grade and UOM all passed, so quantity is the next entry.
        g_FocusControl = txtTQ_Qty

    End Sub

#End Region

End Class
