' Runs the replenishment "Location To" page, where the operator confirms a pending task by
' scanning the destination location, then an item, SKU or serial, then the actual quantity. The
' location handler resolves and checks the location and selects its first task row in
' lvwLTD_Listview, then moves focus to the item box. The item handler classifies the scan, stores
' the result in the shared m_LTD_* fields and m_LTD_GridPos, and matches it to a row with the same
' destination and item. Serial-tracked rows go to the serials page; the others go to the actual
' quantity box, whose Enter key calls ReplenishItemQty. WholeLooseText formats task quantities for
' the description label.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports NetworkPrintingHelper

Partial Public Class frmReplenishment
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Variable Declarations"


#End Region

    ''' <summary>
    ''' Classifies the scanned text as a GS1-128 element, item number, SKU or serial, checking the
    ''' product, SKU and serial lookups in that order. It then finds the pending task row for the
    ''' current destination location and that item.
    ''' </summary>
    Private Sub txtLT_InputText_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLT_InputText.KeyUp

        Dim intResult As Integer = 0
        Dim strDI_InText As String = ""

        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtLT_InputText)

            ' ProcessText2 runs first, so text it leaves empty ends the handler without an error.
            If txtLT_InputText.Text = "" Then Exit Sub

            ' Reset on every scan so a classification from the previous scan cannot steer the
            ' lookups below.
            m_LTD_InputType = InputTypeEnum.Undefined

            ' For a GS1-128 barcode only one element is used, in the order GTIN02, GTIN01, serial
            ' number. The text box is overwritten with that element so the lookups below see it.
            If clsGS1_128.ProcessingEnabled Then
                clsGS1_128.Parse(txtLT_InputText.Text)

                If clsGS1_128.IsGS1_128 Then
                    If clsGS1_128.GTIN02Changed Then
                        txtLT_InputText.Text = clsGS1_128.GTIN02
                        m_LTD_ItemNo = clsGS1_128.GTIN02
                        m_LTD_InputType = InputTypeEnum.ItemNo
                    ElseIf clsGS1_128.GTIN01Changed Then
                        txtLT_InputText.Text = clsGS1_128.GTIN01
                        m_LTD_ItemNo = clsGS1_128.GTIN01
                        m_LTD_InputType = InputTypeEnum.ItemNo
                    ElseIf clsGS1_128.SerialNoChanged Then
                        txtLT_InputText.Text = clsGS1_128.SerialNo
                        m_LTD_SerialNo = clsGS1_128.SerialNo
                        m_LTD_InputType = InputTypeEnum.SerialNo
                    End If
                End If
            End If

            ' Runs when the input is still unclassified or the barcode gave a GTIN. A GS1 serial
            ' skips the item and SKU lookups.
            If m_LTD_InputType = InputTypeEnum.Undefined Or m_LTD_InputType = InputTypeEnum.ItemNo Then

                ' Only customisation code "3" applies Data Identifier parsing to the item scan.
                ' The raw text is kept first so the error message shows what was actually scanned.
                If (m_ClientInfo.CustomisationCode = "3") Then
                    strDI_InText = txtLT_InputText.Text
                    intResult = DI_ProcessProductText(txtLT_InputText, m_ClientInfo.DataIdentifier.DI_ItemNo, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode, m_ClientInfo.Client)

                    If intResult <> 0 Then
                        Sound_Error()
                        ' A result of -1 means the required Data Identifier prefix was missing.
                        ' Any other non-zero result means no valid item number was found.
                        If intResult = -1 Then
                            ErrorMsgBox("""" & strDI_InText & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
                        Else
                            ErrorMsgBox("""" & strDI_InText & """ does not contain a valid Product Item Number!", Me.Text)
                        End If

                        SetFocusTextbox(txtLT_InputText, False)
                        Exit Sub
                    End If
                End If

                ' The lookup object is only reassigned when the text differs from its current
                ' ItemNo, so scanning the same item again reuses the loaded record.
                If txtLT_InputText.Text <> m_ProductInfoLT.ItemNo Then
                    m_ProductInfoLT.QueryMode = clsProductInfo.QueryMode_Enum.ATTR
                    m_ProductInfoLT.Client = txtH_Client.Text
                    m_ProductInfoLT.ItemNo = txtLT_InputText.Text
                End If

                If m_ProductInfoLT.RecordExists Then
                    'the item no is equal to an item no defined for this client
                    If m_ProductInfoLT.Status = "ACTIVE" Then
                        m_LTD_InputType = InputTypeEnum.ItemNo
                        m_LTD_ItemNo = txtLT_InputText.Text
                        GoTo DetermineItem_ExitCode
                    Else
                        Sound_Error()
                        ErrorMsgBox("Item " & m_ProductInfoLT.ItemNo & " is not in ACTIVE status (" & m_ProductInfoLT.Status & ") and cannot be transacted.", Me.Text)
                        SetFocusTextbox(txtLT_InputText, False)
                        Exit Sub
                    End If
                Else
                    ' Clearing ItemNo keeps the comparison above from matching a failed value, so
                    ' the next scan of the same text is looked up again.
                    m_ProductInfoLT.ItemNo = ""
                    'Next, is it a valid SKUNo?
                    If txtLT_InputText.Text <> m_SkuInfoLT.SkuNo Then
                        m_SkuInfoLT.Client = txtH_Client.Text
                        m_SkuInfoLT.SkuNo = txtLT_InputText.Text
                    End If

                    If m_SkuInfoLT.RecordExists Then
                        'the skuno is equal to a skuno defined for this client
                        If m_SkuInfoLT.ItemStatus = "ACTIVE" Then
                            m_LTD_InputType = InputTypeEnum.SKUNo
                            m_LTD_SKUNo = txtLT_InputText.Text
                            m_LTD_ItemNo = m_SkuInfoLT.ItemNo
                            GoTo DetermineItem_ExitCode
                        Else
                            Sound_Error()
                            ErrorMsgBox("SKU " & m_SkuInfoLT.SkuNo & " (product " & m_SkuInfoLT.ItemNo & ") is not an ACTIVE product (" & m_SkuInfoLT.ItemStatus & ") and cannot be transacted.", Me.Text)
                            SetFocusTextbox(txtLT_InputText, False)
                            Exit Sub
                        End If
                    Else
                        ' Cleared for the same reason as the product ItemNo above.
                        m_SkuInfoLT.SkuNo = ""

                    End If
                End If
            End If

            ' Runs when nothing matched yet or the barcode gave a serial. An input typed as ItemNo
            ' by the barcode never reaches the serial lookup.
            If m_LTD_InputType = InputTypeEnum.Undefined Or m_LTD_InputType = InputTypeEnum.SerialNo Then
                If txtLT_InputText.Text <> m_SerialInfoLT.SerialNo Then
                    m_SerialInfoLT.Client = txtH_Client.Text
                    m_SerialInfoLT.SerialNo = txtLT_InputText.Text
                End If

                If m_SerialInfoLT.SerialExists Then
                    'the serial no is equal to a serial no defined for this client
                    If m_SerialInfoLT.ItemStatus = "ACTIVE" Then
                        m_LTD_InputType = InputTypeEnum.SerialNo
                        m_LTD_SerialNo = txtLT_InputText.Text
                        m_LTD_ItemNo = m_SerialInfoLT.ItemNo
                        ' The text box is switched from the serial to its item number, while the
                        ' serial itself stays in m_LTD_SerialNo.
                        txtLT_InputText.Text = m_SerialInfoLT.ItemNo
                        GoTo DetermineItem_ExitCode
                    Else
                        Sound_Error()
                        ErrorMsgBox("Serial " & m_SerialInfoLT.SerialNo & " (product " & m_SerialInfoLT.ItemNo & ") is not an ACTIVE product (" & m_SerialInfoLT.ItemStatus & ") and cannot be transacted.", Me.Text)
                        SetFocusTextbox(txtLT_InputText, False)
                        Exit Sub
                    End If
                Else
                    ' Cleared so that a later scan of the same text triggers a fresh serial
                    ' lookup.
                    m_SerialInfoLT.SerialNo = ""

                End If
            End If

            ' Every successful lookup jumps past this block to the label. Reaching it means the
            ' text matched no active item, SKU or serial for the client.
            If m_LTD_InputType = InputTypeEnum.Undefined Or m_LTD_InputType = InputTypeEnum.ItemNo Or m_LTD_InputType = InputTypeEnum.SerialNo Then
                Sound_Error()
                ErrorMsgBox("No such Item No " & txtLT_InputText.Text & " has been defined for client " & txtH_Client.Text & ".", Me.Text)
                SetFocusTextbox(txtLT_InputText, False)
                Exit Sub
            End If
DetermineItem_ExitCode:
            Dim intFoundIndex As Integer = 0
            Dim intSelectedIndex As Integer = -1
            Dim intCounter As Integer = -1
            Dim itmX As ListViewItem

            ' Looks for the first row whose destination (column 2) equals the location box and
            ' whose item (column 3) equals the resolved item. That row is selected and scrolled
            ' into view.
            If lvwLTD_Listview.Items.Count > 0 Then
                For intCounter = 0 To lvwLTD_Listview.Items.Count - 1
                    itmX = lvwLTD_Listview.Items(intCounter)
                    If (itmX.SubItems(2).Text = txtLT_LocationTo.Text) And (itmX.SubItems(3).Text = m_LTD_ItemNo) Then
                        intSelectedIndex = intCounter
                        intFoundIndex = CInt(itmX.SubItems(1).Text)
                        lvwLTD_Listview.Items(intSelectedIndex).Selected = True
                        lvwLTD_Listview.EnsureVisible(intSelectedIndex)
                        Exit For
                    End If
                Next intCounter
            End If

            ' The item exists but has no pending task at this location, so the operator must
            ' rescan.
            If intSelectedIndex < 0 Then
                Sound_Error()
                ErrorMsgBox("Location " & txtLT_LocationTo.Text & " and Item No " & m_LTD_ItemNo & " is not in pending Replenishment tasks.", Me.Text)
                SetFocusTextbox(txtLT_InputText, False)
                Exit Sub
            End If

            ' The source location (column 6) and the row index are kept for later steps that act
            ' on the selected task.
            m_LTD_LocationFrom = lvwLTD_Listview.Items(intSelectedIndex).SubItems(6).Text
            m_LTD_GridPos = intSelectedIndex

            txtLT_WOQty.Text = lvwLTD_Listview.Items(intSelectedIndex).SubItems(4).Text
            lblLT_WOUOM.Text = lvwLTD_Listview.Items(intSelectedIndex).SubItems(5).Text
            txtLT_UOM.Text = lblLT_WOUOM.Text

            Dim strItemNo As String = lvwLTD_Listview.Items(intSelectedIndex).SubItems(3).Text
            Dim strUOM As String = lblLT_WOUOM.Text
            ' The task quantity text is converted to a number for the whole/loose breakdown. For
            ' example, "12" in UOM EA becomes the bracketed text appended to "Qty : 12 EA".
            Dim decQty As Decimal = CDbl2(txtLT_WOQty.Text)
            Dim strWOText As String = WholeLooseText(txtH_Client.Text, strItemNo, strUOM, decQty)

            lblLTD_ItemDescription.Text = lvwLTD_Listview.Items(intSelectedIndex).SubItems(9).Text & vbNewLine & _
                                        "Qty : " & txtLT_WOQty.Text & " " & lblLT_WOUOM.Text & " " & strWOText

            ' Column 8 flags serial tracking. "Y" or "T" gives a position of at least 1, and so
            ' does an empty flag, because InStr returns 1 for an empty search string. Each of
            ' these opens the serials page with the task quantity as the required count.
            If InStr("YT", lvwLTD_Listview.Items(intSelectedIndex).SubItems(8).Text) > 0 Then
                ClearSerialsPage()
                txtS_ReqQty.Text = lvwLTD_Listview.Items(intSelectedIndex).SubItems(4).Text
                Call SwitchTabPage(3, True)
                SetFocusTextbox(txtS_SerialNo, False)
                Exit Sub
            Else
                SetFocusTextbox(txtLT_ActualQty, True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds a whole/loose description of a quantity using the values returned by
    ''' SP_RF3_CALC_WHOLE_LOOSE. The unit after the whole count comes from LooseUOM and the unit
    ''' after the loose count from WholeUOM, exactly as the procedure returns them. For example,
    ''' whole 2 and loose 3 give "( 2 &lt;LooseUOM&gt; / 3 &lt;WholeUOM&gt; )". When both are zero
    ''' the text inside the brackets is empty.
    ''' </summary>
    Private Function WholeLooseText(ByVal InClient As String, ByVal InItemNo As String, ByVal InUOM As String, ByVal InQty As Decimal, Optional ByVal InBrackets As Boolean = True) As String
        Dim result As Integer
        ' Fallback used when the procedure returns non-zero, for example "5 EA", which becomes "(
        ' 5 EA )".
        Dim TempWholeLooseReturn As String = InQty & " " & InUOM
        Dim LooseUOM As String = ""
        Dim WholeQty As Decimal = 0
        Dim WholeUOM As String = ""
        Dim LooseQty As Decimal = 0
        Dim LowestUOM As String = ""
        Dim LowestQty As Decimal = 0

        result = SP_RF3_CALC_WHOLE_LOOSE(InClient, InItemNo, InUOM, InQty, LooseUOM, WholeQty, WholeUOM, LooseQty, LowestUOM, LowestQty)

        If result = 0 Then
            Dim tempSB As New System.Text.StringBuilder

            If WholeQty > 0 Then
                tempSB.Append(CStr(WholeQty))
                tempSB.Append(" ")
                tempSB.Append(LooseUOM)
                ' The separator is added only when a loose part follows, so a whole-only result
                ' has no trailing slash.
                If LooseQty > 0 Then tempSB.Append(" / ")
            End If

            If LooseQty > 0 Then
                tempSB.Append(CStr(LooseQty))
                tempSB.Append(" ")
                tempSB.Append(WholeUOM)
            End If

            TempWholeLooseReturn = tempSB.ToString
        End If

        If InBrackets Then Return "( " & TempWholeLooseReturn & " )" Else Return TempWholeLooseReturn

    End Function

    ''' <summary>
    ''' Returns the quantity expressed in the lowest unit, with that unit passed back through
    ''' OutLowestUOM. A non-zero procedure result gives 0 and an empty unit.
    ''' </summary>
    Private Function LowestUOMQty(ByVal InClient As String, ByVal InItemNo As String, ByVal InUOM As String, ByVal InQty As Decimal, Optional ByRef OutLowestUOM As String = "") As Decimal
        Dim result As Integer
        Dim LooseUOM As String = ""
        Dim WholeQty As Decimal = 0
        Dim WholeUOM As String = ""
        Dim LooseQty As Decimal = 0
        Dim LowestUOM As String = ""
        Dim LowestQty As Decimal = 0

        result = SP_RF3_CALC_WHOLE_LOOSE(InClient, InItemNo, InUOM, InQty, LooseUOM, WholeQty, WholeUOM, LooseQty, LowestUOM, LowestQty)

        If result = 0 Then
            OutLowestUOM = LowestUOM
        Else
            OutLowestUOM = ""
            LowestQty = 0
        End If

        Return LowestQty
    End Function

    ''' <summary>
    ''' Validates the scanned destination location. When check digits are enabled for the warehouse,
    ''' the location is resolved from its check-digit form. The handler then requires AVAIL status
    ''' and selects the first task row for that destination.
    ''' </summary>
    Private Sub txtLT_LocationTo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLT_LocationTo.KeyUp

        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtLT_LocationTo)
            m_Location = txtLT_LocationTo.Text

            If (g_WarehouseInfo.CheckDigit_Flag = "Y") Then
                m_PutdownLocation.Warehouse = g_UserProfile.Warehouse
                m_PutdownLocation.LocationWithCheckdigit = m_Location
                ' An empty Location after assigning LocationWithCheckdigit is treated as a check
                ' digit that did not match.
                If m_PutdownLocation.Location = "" Then
                    Sound_Error()
                    ErrorMsgBox("Incorrect checkdigit specified for location.", Me.Text)
                    SetFocusTextbox(txtLT_LocationTo, False)
                    Exit Sub
                End If
            Else
                m_PutdownLocation.Warehouse = g_UserProfile.Warehouse
                m_PutdownLocation.Location = m_Location
            End If

            ' From here on the resolved location is used instead of the raw scan, so any
            ' check-digit characters are dropped.
            m_Location = m_PutdownLocation.Location

            If m_PutdownLocation.AvailStatus <> "AVAIL" Then
                ' An empty status is treated as an unknown location. Any other non-AVAIL status is
                ' named in the message.
                If m_PutdownLocation.AvailStatus = "" Then
                    Sound_Error()
                    ErrorMsgBox(m_Location & " is an invalid location.", Me.Text)
                Else
                    Sound_Error()
                    ErrorMsgBox(m_Location & " is a " & m_PutdownLocation.AvailStatus & " location and cannot be used.", Me.Text)
                End If
                SetFocusTextbox(txtLT_LocationTo, False)
                Exit Sub
            Else
                ' The box is rewritten with the resolved location because the item handler matches
                ' rows against txtLT_LocationTo.Text.
                If (m_Location <> txtLT_LocationTo.Text) Then
                    txtLT_LocationTo.Text = m_Location
                End If
            End If

            'check that the location provided exist as a destination in the pending replenishment tasks.

            Dim blnLocationFound As Boolean = False
            Dim intCounter As Integer = -1

            Dim itmX As ListViewItem

            Dim itmItemNo As String
            Dim itmUOM As String
            Dim itmQty As Decimal
            Dim itmResultString As String

            ' Only the first row with this destination is shown. The item scan later picks the row
            ' that also matches the item.
            For Each itmX In lvwLTD_Listview.Items
                intCounter += 1

                If itmX.SubItems(2).Text = m_Location Then
                    blnLocationFound = True
                    itmX.Selected = True
                    lvwLTD_Listview.EnsureVisible(itmX.Index)

                    itmItemNo = itmX.SubItems(3).Text
                    itmUOM = itmX.SubItems(5).Text
                    itmQty = CDbl2(itmX.SubItems(4).Text)
                    itmResultString = WholeLooseText(txtH_Client.Text, itmItemNo, itmUOM, itmQty)

                    lblLTD_ItemDescription.Text = itmX.SubItems(9).Text & vbNewLine & _
                                                "Qty : " & itmX.SubItems(4).Text & " " & itmX.SubItems(5).Text & " " & itmResultString

                    Exit For
                End If
            Next


            If Not blnLocationFound Then
                Sound_Error()
                ErrorMsgBox(m_Location & " is not a Destination location in the Replenishment tasks grid.", Me.Text)
                SetFocusTextbox(txtLT_LocationTo, False)
                Exit Sub
            End If

            ' Focus moves on only after a valid location, so the item scan always has a
            ' destination to match against.
            SetFocusTextbox(txtLT_InputText, False)
        End If
    End Sub

    ''' <summary>
    ''' Handles Enter in the actual quantity box. It applies Data Identifier quantity parsing and
    ''' then runs ReplenishItemQty for the task chosen on this page.
    ''' </summary>
    Private Sub txtLT_ActualQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLT_ActualQty.KeyUp

        Dim intResult As Integer = 0
        Dim strDI_InText As String = ""

        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtLT_ActualQty)
            strDI_InText = txtLT_ActualQty.Text

            intResult = DI_ProcessQtyText(txtLT_ActualQty, m_ClientInfo.DataIdentifier.DI_Qty, m_ClientInfo.DIEnabledFlag, m_ClientInfo.CustomisationCode)
            If intResult <> 0 Then
                Sound_Error()
                If intResult = -1 Then
                    ErrorMsgBox("""" & strDI_InText & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_Qty & """!", Me.Text)
                Else
                    ErrorMsgBox("""" & strDI_InText & """ does not contain a valid numeric value!", Me.Text)
                    txtLT_ActualQty.Text = ""
                End If

                SetFocusTextbox(txtLT_ActualQty, False)
                Exit Sub
            End If

            ' Parsing can leave the box empty, and an empty quantity ends the handler without
            ' error.
            If txtLT_ActualQty.Text = "" Then Exit Sub

            ReplenishItemQty()
        End If
    End Sub

    ''' <summary>
    ''' Calls ReplenishItemQty directly and skips the Data Identifier quantity parsing done by the
    ''' Enter handler.
    ''' </summary>
    Private Sub btnLT_MobileToPickface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReplenishItemQty()
    End Sub

    ''' <summary>
    ''' Cleared before switching to the serials page so that serials and totals from a previous task
    ''' do not carry over.
    ''' </summary>
    Private Sub ClearSerialsPage()
        txtS_SerialNo.Text = ""
        lvwS_Listview.Items.Clear()
        txtS_ReqQty.Text = ""
        txtS_TotalQty.Text = ""
    End Sub

End Class
