' Enter-key navigation across the receiving form's two attribute tab pages. Page-1 KeyUp handlers
' strip escape characters and check data identifiers through DI_ProcessText or DI_ProcessDateText.
' They then walk the fields in a fixed order with FocusUnfilledAttribute, stopping at the first
' negative result; when every field on both pages passes, they move to a quantity page chosen by
' m_ClientInfo.CustomisationCode. PostProcess_tabTrx runs the same ordered walk and returns -1 or
' 0 so its caller can tell whether to continue. The handlers share m_ClientInfo,
' m_CurrentTabControlPage, m_PreviousTabControlPage, m_ReceiptHeader and m_ASNLineNo_Matched.
Option Explicit On 

Imports WMS_RF3_ClassLibrary.clsModule_VLE
Imports WMS_RF3_ClassLibrary.clsModule_SRE_v3_0

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Module Variables (Tab Control)"

#End Region

#Region "Module Variables (Receipt Processing)"

#End Region

#Region "btnF3_PostProcessing"

    ''' <summary>
    ''' Returns 0 only through the final Else, that is, when neither CheckFocusTabAttribute1 nor
    ''' CheckFocusTabAttribute2 is negative. If CheckFocusTabAttribute1 is negative, the result is
    ''' -1 even when every page-1 field passes, and page 2 is not examined in that call.
    ''' </summary>
    Private Function PostProcess_tabTrx(ByRef InBondedStatus_CHECKBOX As CheckBox) As Integer

        ' Starts at -1 so that every early Return and every branch that does not reach the Else
        ' reports failure without extra assignments.
        Dim iResult As Integer = -1

        ' The bonded-status checkbox is passed through to CheckFocusTabAttribute1 and is also read
        ' below to decide whether the custom lot number is required.
        If CheckFocusTabAttribute1(InBondedStatus_CHECKBOX) < 0 Then

            ' Tab page 3 holds the txtA1_ fields; it is shown before the walk so the field that
            ' stops the walk is on the visible page.
            SwitchTabPage(3, True)

            With Me

                'Batch No
                If (.FocusUnfilledAttribute(.txtA1_BatchNo) < 0) Then Return iResult
                'Lot No
                If (.FocusUnfilledAttribute(.txtA1_LotNo) < 0) Then Return iResult
                'Expiry Date
                If (.FocusUnfilledAttribute(.txtA1_ExpiryDate) < 0) Then Return iResult
                'Mfg Date
                If (.FocusUnfilledAttribute(.txtA1_MfgDate) < 0) Then Return iResult
                'Item Size
                If (.FocusUnfilledAttribute(.txtA1_ItemSize) < 0) Then Return iResult
                'Item Color
                If (.FocusUnfilledAttribute(.txtA1_ItemColor) < 0) Then Return iResult
                'Item Class
                If (.FocusUnfilledAttribute(.txtA1_ItemClass) < 0) Then Return iResult
                'Country of Origin
                If (.FocusUnfilledAttribute(.txtA1_CountryOrigin) < 0) Then Return iResult
                'Custom Lot No
                If (InBondedStatus_CHECKBOX.Checked = True) Then
                    ' The custom lot number is required here only while the bonded checkbox is
                    ' ticked, whereas the page-1 KeyUp handler checks it unconditionally.
                    If (.FocusUnfilledAttribute(.txtA1_CustomLotNo) < 0) Then Return iResult
                End If

            End With 'Me

        ElseIf CheckFocusTabAttribute2() < 0 Then

            ' Tab page 4 holds the txtA2_ fields; it is reached only when page 1 did not report a
            ' negative result.
            SwitchTabPage(4, True)

            With Me

                'Catch Weight
                If (.FocusUnfilledAttribute(.txtA2_CatchWeight) < 0) Then Return iResult
                'Item Height
                If (.FocusUnfilledAttribute(.txtA2_ItemHeight) < 0) Then Return iResult
                'Item Width
                If (.FocusUnfilledAttribute(.txtA2_ItemWidth) < 0) Then Return iResult
                'Item Depth
                If (.FocusUnfilledAttribute(.txtA2_ItemDepth) < 0) Then Return iResult
                'Item Weight
                If (.FocusUnfilledAttribute(.txtA2_ItemWeight) < 0) Then Return iResult
                'PPQ Packing Style
                If (.FocusUnfilledAttribute(.txtA2_PPQPacking) < 0) Then Return iResult
                'PPQ Qty
                If (.FocusUnfilledAttribute(.txtA2_PPQQty) < 0) Then Return iResult
                'Supplier
                If (.FocusUnfilledAttribute(.txtA2_Supplier) < 0) Then Return iResult
                'Owner
                If (.FocusUnfilledAttribute(.txtA2_Owner) < 0) Then Return iResult

            End With 'Me

        Else

            'Return No Error
            iResult = 0

        End If

        ' Assigning to the function name sets the return value, so this has the same effect as
        ' Return iResult.
        PostProcess_tabTrx = iResult

    End Function

#End Region

#Region "PRE-Processing and POST-Processing Functions (Expiry Date)"

    ''' <summary>
    ''' Runs when the expiry date box raises DateConversionError; it puts the user back in that box
    ''' to correct the entry.
    ''' </summary>
    Private Sub txtA1_ExpiryDate_DateConversionError(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtA1_ExpiryDate.DateConversionError

        With txtA1_ExpiryDate
            .Focus()
            ' Placing the caret at TextLength puts it after the last character, so for text "ABC"
            ' (length 3) typing continues after the C instead of overwriting.
            .SelectionStart = .TextLength
        End With

    End Sub

#End Region

#Region "PRE-Processing and POST-Processing Functions (MFG Date)"

    ''' <summary>
    ''' Same recovery as the expiry date handler, applied to the manufacturing date box.
    ''' </summary>
    Private Sub txtA1_MfgDate_DateConversionError(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtA1_MfgDate.DateConversionError

        With txtA1_MfgDate
            .Focus()
            .SelectionStart = .TextLength
        End With

    End Sub

#End Region

#Region "KeyUp Event Handler (Attributes)"

    ''' <summary>
    ''' Shared Enter handler for all nine page-1 boxes; other keys are ignored. It validates only
    ''' the box that raised the event, then walks every attribute to decide where focus goes next.
    ''' </summary>
    Private Sub txtA1_Attributes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtA1_ItemClass.KeyUp, txtA1_ItemColor.KeyUp, txtA1_ItemSize.KeyUp, txtA1_BatchNo.KeyUp, txtA1_LotNo.KeyUp, txtA1_ExpiryDate.KeyUp, txtA1_MfgDate.KeyUp, txtA1_CountryOrigin.KeyUp, txtA1_CustomLotNo.KeyUp

        Dim iResult As Integer = 0
        ' Keeps the text as typed, because DI_ProcessDateText receives the textbox itself and the
        ' error messages should show the user's original input.
        Dim sUserDateString As String = ""

        'When ENTER key is pressed, validate the control's text...
        If e.KeyCode = Keys.Enter Then

            'Remove all Esc Characters in the Text
            ProcessText2(CType(sender, WMS_RF3_ControlLibrary.CSTextBox))

            ' Cases are chosen by control Name, so each string must match the designer name
            ' exactly. txtA1_CountryOrigin and txtA1_CustomLotNo have no case and go straight to
            ' the fill walk.
            With CType(sender, WMS_RF3_ControlLibrary.CSTextBox)

                Select Case .Name
                    Case "txtA1_BatchNo"
                        ' On failure the handler sounds an error, names the expected identifier,
                        ' refocuses the same box and exits before any navigation, so the user
                        ' stays on the rejected field.
                        If (DI_ProcessText(txtA1_BatchNo, m_ClientInfo.DataIdentifier.DI_BatchNo, m_ClientInfo.DIEnabledFlag) = False) Then
                            Sound_Error()
                            ErrorMsgBox("""" & txtA1_BatchNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_BatchNo & """!", Me.Text)
                            SetFocusTextbox(txtA1_BatchNo, False)
                            Exit Sub 'Exit immediately
                        End If
                    Case "txtA1_LotNo"
                        If (DI_ProcessText(txtA1_LotNo, m_ClientInfo.DataIdentifier.DI_LotNo, m_ClientInfo.DIEnabledFlag) = False) Then
                            Sound_Error()
                            ErrorMsgBox("""" & txtA1_LotNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_LotNo & """!", Me.Text)
                            SetFocusTextbox(txtA1_LotNo, False)
                            Exit Sub 'Exit immediately
                        End If
                    Case "txtA1_ItemClass"
                        If (DI_ProcessText(txtA1_ItemClass, m_ClientInfo.DataIdentifier.DI_ItemClass, m_ClientInfo.DIEnabledFlag) = False) Then
                            Sound_Error()
                            ErrorMsgBox("""" & txtA1_ItemClass.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemClass & """!", Me.Text)
                            SetFocusTextbox(txtA1_ItemClass, False)
                            Exit Sub 'Exit immediately
                        End If
                    Case "txtA1_ItemColor"
                        If (DI_ProcessText(txtA1_ItemColor, m_ClientInfo.DataIdentifier.DI_ItemColor, m_ClientInfo.DIEnabledFlag) = False) Then
                            Sound_Error()
                            ErrorMsgBox("""" & txtA1_ItemColor.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemColor & """!", Me.Text)
                            SetFocusTextbox(txtA1_ItemColor, False)
                            Exit Sub 'Exit immediately
                        End If
                    Case "txtA1_ItemSize"
                        If (DI_ProcessText(txtA1_ItemSize, m_ClientInfo.DataIdentifier.DI_ItemSize, m_ClientInfo.DIEnabledFlag) = False) Then
                            Sound_Error()
                            ErrorMsgBox("""" & txtA1_ItemSize.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemSize & """!", Me.Text)
                            SetFocusTextbox(txtA1_ItemSize, False)
                            Exit Sub 'Exit immediately
                        End If
                    ' Date fields use DI_ProcessDateText, which returns 0 on success, -1 when the
                    ' identifier does not match, and any other nonzero value when the date cannot
                    ' be read in g_UserProfile.DateFormat.
                    Case "txtA1_ExpiryDate"

                        'store original text
                        sUserDateString = txtA1_ExpiryDate.Text

                        'Remove Data Identifier and convert date from parameter value
                        iResult = DI_ProcessDateText(txtA1_ExpiryDate, m_ClientInfo.DataIdentifier.DI_ExpiryDate, m_ClientInfo.DIEnabledFlag)

                        If (iResult <> 0) Then

                            Sound_Error()

                            If iResult = -1 Then
                                'Parameters passed not valid
                                ErrorMsgBox("""" & sUserDateString & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ExpiryDate & """!", Me.Text)
                            Else
                                'Date format not valid
                                ErrorMsgBox("""" & sUserDateString & """ does not contain a valid date in Date Format """ & g_UserProfile.DateFormat & """!", Me.Text)
                                ' The box is cleared only for an unreadable date. On an identifier
                                ' mismatch (-1) the text is kept so the user can see and amend it.
                                txtA1_ExpiryDate.Text = ""
                            End If

                            SetFocusTextbox(txtA1_ExpiryDate, False)
                            Exit Sub 'Exit immediately

                        End If

                    ' Same three-way result handling as the expiry date, using the manufacturing
                    ' date identifier.
                    Case "txtA1_MfgDate"

                        'store original text
                        sUserDateString = txtA1_MfgDate.Text

                        'Remove Data Identifier and convert date from parameter value
                        iResult = DI_ProcessDateText(txtA1_MfgDate, m_ClientInfo.DataIdentifier.DI_MfgDate, m_ClientInfo.DIEnabledFlag)

                        If (iResult <> 0) Then

                            Sound_Error()

                            If iResult = -1 Then
                                'Parameters passed not valid
                                ErrorMsgBox("""" & sUserDateString & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_MfgDate & """!", Me.Text)
                            Else
                                'Date format not valid
                                ErrorMsgBox("""" & sUserDateString & """ does not contain a valid date in Date Format """ & g_UserProfile.DateFormat & """!", Me.Text)
                                ' Cleared for the same reason as the expiry date: an unreadable
                                ' date leaves nothing worth editing.
                                txtA1_MfgDate.Text = ""
                            End If

                            SetFocusTextbox(txtA1_MfgDate, False)
                            Exit Sub 'Exit immediately

                        End If

                End Select

            End With

            ' The order of these checks decides which field the user is sent to next. The first
            ' negative result ends the handler with page 1 still showing.
            If (FocusUnfilledAttribute(txtA1_BatchNo) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA1_LotNo) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA1_ExpiryDate) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA1_MfgDate) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA1_ItemSize) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA1_ItemColor) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA1_ItemClass) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA1_CountryOrigin) < 0) Then Exit Sub
            ' Checked whether or not the bonded checkbox is ticked, unlike in PostProcess_tabTrx.
            If (FocusUnfilledAttribute(txtA1_CustomLotNo) < 0) Then Exit Sub

            ' Page 4 is entered only if CheckFocusTabAttribute2 reports a negative value;
            ' otherwise page 2 is skipped and the Else branch treats all attributes as complete.
            If (CheckFocusTabAttribute2() < 0) Then

                'Focus on Catch Weight of Attributes Tab 2...
                SwitchTabPage(4, True)
                ' Catch weight is checked first, so with several empty page-2 fields it is the one
                ' the walk stops on.
                If (FocusUnfilledAttribute(txtA2_CatchWeight) < 0) Then Exit Sub

                If (FocusUnfilledAttribute(txtA2_ItemHeight) < 0) Then Exit Sub
                If (FocusUnfilledAttribute(txtA2_ItemWidth) < 0) Then Exit Sub
                If (FocusUnfilledAttribute(txtA2_ItemDepth) < 0) Then Exit Sub
                If (FocusUnfilledAttribute(txtA2_ItemWeight) < 0) Then Exit Sub
                If (FocusUnfilledAttribute(txtA2_PPQPacking) < 0) Then Exit Sub
                If (FocusUnfilledAttribute(txtA2_PPQQty) < 0) Then Exit Sub
                If (FocusUnfilledAttribute(txtA2_Supplier) < 0) Then Exit Sub
                If (FocusUnfilledAttribute(txtA2_Owner) < 0) Then Exit Sub

            Else 'All attributes filled by user...

                ' The customisation code selects the next page: the two listed codes go to page 16
                ' and txtTHB_Qty, and every other code goes to page 2 and txtTQ_Qty.
                Select Case m_ClientInfo.CustomisationCode '*** CUSTOM CODELINE ***

                    Case "BELDAVIK", "2"  '*** CUSTOM CODELINES ***

                        '*** CUSTOM CODELINES - Starts ***
                        m_PreviousTabControlPage = m_CurrentTabControlPage
                        ' m_PreviousTabControlPage was copied just before the switch, so it holds
                        ' the page the user is leaving.
                        SwitchTabPage(16, True)
                        SetFocusTextbox(txtTHB_Qty, False)
                        '*** CUSTOM CODELINES - Ends ***

                    Case Else

                        '-----------------------------------------------------------
                        'Setting the ASNLineNo_Matched flag to "-2" will inform the
                        'UpdateReceiveItemBay() function in modModule1.vb to match
                        'whichever ASNLines within the ASN that has similarities in
                        'lot, batch and item condition etc.
                        '-----------------------------------------------------------

                        If m_ReceiptHeader.ASNFlag = "Y" Then m_ASNLineNo_Matched = -2

                        ' Runs after the ASN match flag is set and before the page switch, so the
                        ' add pre-processing step for txtTQ_ItemNo sees the updated flag.
                        btnTQ_Add_PreProcessing(txtTQ_ItemNo)

                        ' Records the page being left before switching to the quantity page.
                        m_PreviousTabControlPage = m_CurrentTabControlPage
                        SwitchTabPage(2, True)
                        SetFocusTextbox(txtTQ_Qty, False)

                End Select

            End If

        End If

    End Sub

#End Region

#Region "KeyUp Event Handler (Attributes 2)"

    ''' <summary>
    ''' Page-2 Enter handler. It does no data identifier checks; it only strips escape characters
    ''' and walks the page-2 fields in order.
    ''' </summary>
    Private Sub txtA2_Attributes_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtA2_CatchWeight.KeyUp, txtA2_ItemWeight.KeyUp, txtA2_ItemDepth.KeyUp, txtA2_ItemWidth.KeyUp, txtA2_ItemHeight.KeyUp, txtA2_PPQPacking.KeyUp, txtA2_PPQQty.KeyUp, txtA2_Supplier.KeyUp, txtA2_Owner.KeyUp

        'When ENTER key is pressed
        If e.KeyCode = Keys.Enter Then

            'Remove all Esc Characters in the Text
            ProcessText2(CType(sender, WMS_RF3_ControlLibrary.CSTextBox))

            ' The same order as in the page-1 handler and PostProcess_tabTrx, so all three stop on
            ' the same field when several are empty.
            If (FocusUnfilledAttribute(txtA2_CatchWeight) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA2_ItemHeight) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA2_ItemWidth) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA2_ItemDepth) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA2_ItemWeight) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA2_PPQPacking) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA2_PPQQty) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA2_Supplier) < 0) Then Exit Sub
            If (FocusUnfilledAttribute(txtA2_Owner) < 0) Then Exit Sub

            ' Same destination choice as the page-1 handler. The default branch here neither sets
            ' m_ASNLineNo_Matched nor calls btnTQ_Add_PreProcessing before moving on.
            Select Case m_ClientInfo.CustomisationCode '*** CUSTOM CODELINE ***

                Case "BELDAVIK", "2"  '*** CUSTOM CODELINES ***

                    '*** CUSTOM CODELINES - Starts ***
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(16, True)
                    SetFocusTextbox(txtTHB_Qty, False)
                    '*** CUSTOM CODELINES - Ends ***

                Case Else

                    ' Saves the current page before the switch to page 2 and the focus move to
                    ' txtTQ_Qty.
                    m_PreviousTabControlPage = m_CurrentTabControlPage
                    SwitchTabPage(2, True)
                    SetFocusTextbox(txtTQ_Qty, False)

            End Select

        End If

    End Sub

#End Region

End Class
