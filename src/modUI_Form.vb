''' <summary>
''' Keeps one instance per form name in g_OpenedForms, so reopening a screen reuses the earlier
''' instance and keeps its state.
''' </summary>
Module modUI_Form
    ' This module handles the show/hide of forms

    Public Function OpenForm(ByVal InFormName As String, Optional ByVal InOpenSilently As Boolean = False) As Form
        ' ====================================================
        ' Description: Open form by looking up in the global array of all forms
        '              A form already opened is brought to front
        '              Otherwise the new form is created based on FormName
        ' Parameters: <InFormName As String> Any of the form name used in this app
        '             <InOpenSilently As Boolean> True to open the form without showing it
        ' Modification history:
        '  1/11/08 v1.0: Intensive checking, error proofing and code cleanup
        ' ====================================================
        Dim PreviousForm As Form
        ' Every Select Case branch that does not return assigns NewForm, including Case Else, so it
        ' is never Nothing after the Select.
        Dim NewForm As Form
        Dim IsFormFound As Boolean = False

        ' Every return path below calls HideWaitCursor, so any new early return must call it too.
        ShowWaitCursor() ' Wait cursor

        ' Loop to find the form among the opened forms
        For Each PreviousForm In g_OpenedForms
            ' The lookup compares the requested name with Form.Name, so an instance is reused only
            ' when its Name equals the key it was opened with.
            If PreviousForm.Name = InFormName Then
                ' ************************************************************
                ' Form Name found in the g_OpenedForm list - meaning form already created
                ' ************************************************************
                ' *** v2.48.1.1 ***
                ' write form to ini file, for next time load.
                CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_PROGRAM", InFormName)

                ' The last-accessed program is saved before InOpenSilently is checked, so silent
                ' opens are recorded too.
                IsFormFound = True
                If Not InOpenSilently Then
                    ' A form found here may have been opened silently or hidden earlier, so it is
                    ' both raised and shown.
                    PreviousForm.BringToFront()
                    PreviousForm.Show()
                End If
                HideWaitCursor()
                ' The first match is returned, so if two forms share a name, the earliest added
                ' one is used.
                Return PreviousForm
            End If
        Next

        ' ************************************************************
        ' If still can't find, then create a new form
        ' This should only happen on the first time application fills the g_Openedform list
        ' ************************************************************
        ' Create a new form
        ' ========================

        ' *** v2.2.3.2 ***
        ' *** v2.11.2.2 ***
        Select Case InFormName
            ' *** v2.2.3.2 ***
            Case "frmDespatchMenu"
                NewForm = CType(New frmDespatchMenu(), Form)
            Case "frmQueryMenu"
                NewForm = CType(New frmQueryMenu(), Form)
            Case "frmMainMenu"
                NewForm = CType(New frmMainMenu(), Form)
            Case "frmMiscMenu"
                NewForm = CType(New frmMiscMenu(), Form)
            Case "frmPickingMenu"
                NewForm = CType(New frmPickingMenu(), Form)
            Case "frmPutawayMenu"
                NewForm = CType(New frmPutawayMenu(), Form)
            Case "frmReceivingMenu"
                NewForm = CType(New frmReceivingMenu(), Form)
            ' *** v2.14.1.2 ***
            Case "frmReplenishMenu"
                NewForm = CType(New frmReplenishMenu(), Form)
            Case "frmRelocateMenu"
                NewForm = CType(New frmRelocateMenu(), Form)
            Case "frmStockCountMenu"
                NewForm = CType(New frmStockCountMenu(), Form)
                ' *** v2.10.1.2A ***
            Case "frmDespatchCartonRecordSerialRALVIMEX_WELTAVEX"
                NewForm = CType(New frmDespatchCartonRecordSerialRALVIMEX_WELTAVEX(), Form)
            Case "frmMiscRecordDespatchPalletRALVIMEX_WELTAVEX"
                NewForm = CType(New frmMiscRecordDespatchPalletRALVIMEX_WELTAVEX(), Form)
            Case "frmMiscRecordSerialCartonRALVIMEX_WELTAVEX"
                NewForm = CType(New frmMiscRecordSerialCartonRALVIMEX_WELTAVEX(), Form)
            Case "frmPickingRALVIMEX_WELTAVEX"
                NewForm = CType(New frmPickingRALVIMEX_WELTAVEX(), Form)
            Case "frmPutawayRALVIMEX_WELTAVEX"
                NewForm = CType(New frmPutawayRALVIMEX_WELTAVEX(), Form)
            Case "frmQueryCartonRALVIMEX_WELTAVEX"
                ' Some keys open a shared class. For example, frmQueryCartonRALVIMEX_WELTAVEX
                ' opens frmQueryCarton, and frmRelocate opens frmRelocate2. They open it by that
                ' form's own Name, so the instance found under that Name is reused.
                HideWaitCursor()
                Return OpenForm("frmQueryCarton", InOpenSilently)
            Case "frmQueryPalletRALVIMEX_WELTAVEX"
                HideWaitCursor()
                Return OpenForm("frmQueryPallet", InOpenSilently)
            Case "frmQuerySerialRALVIMEX_WELTAVEX"
                HideWaitCursor()
                Return OpenForm("frmQuerySerial", InOpenSilently)
            Case "frmReceivingRALVIMEX_ELRONIX"
                NewForm = CType(New frmReceivingRALVIMEX_ELRONIX(), Form)
            Case "frmReceivingRALVIMEX_WELTAVEX"
                NewForm = CType(New frmReceivingRALVIMEX_WELTAVEX(), Form)
            Case "frmReceivingReturnsRALVIMEX_WELTAVEX"
                NewForm = CType(New frmReceivingReturnsRALVIMEX_WELTAVEX(), Form)
            Case "frmRelocateCartonRALVIMEX_WELTAVEX"
                NewForm = CType(New frmRelocateCartonRALVIMEX_WELTAVEX(), Form)
            Case "frmRelocatePalletRALVIMEX_WELTAVEX"
                HideWaitCursor()
                Return OpenForm("frmRelocatePallet", InOpenSilently)
            Case "frmRelocateQtyRALVIMEX_WELTAVEX"
                NewForm = CType(New frmRelocateQtyRALVIMEX_WELTAVEX(), Form)
            Case "frmRelocateSerialRALVIMEX_WELTAVEX"
                NewForm = CType(New frmRelocateSerialRALVIMEX_WELTAVEX(), Form)
            ' *** v2.37.1.0A ***
            Case "frmRelocateRepackCartonRALVIMEX_WELTAVEX"
                NewForm = CType(New frmRelocateRepackCartonRALVIMEX_WELTAVEX(), Form)
            Case "frmStockAddDeleteRALVIMEX_WELTAVEX"
                NewForm = CType(New frmStockAddDeleteRALVIMEX_WELTAVEX(), Form)
            Case "frmStockAdjustmentRALVIMEX_WELTAVEX"
                NewForm = CType(New frmStockAdjustmentRALVIMEX_WELTAVEX(), Form)
            Case "frmStockDeleteRALVIMEX_WELTAVEX"
                NewForm = CType(New frmStockDeleteRALVIMEX_WELTAVEX(), Form)
                ' *** v2.2.3.2A ***
            Case "frmAbout"
                NewForm = CType(New frmAbout(), Form)
            Case "frmCheckdigit"
                NewForm = CType(New frmCheckdigit(), Form)
            Case "frmDespatchRepack"
                NewForm = CType(New frmDespatchRepack(), Form)
            Case "frmDespatchSerial"
                NewForm = CType(New frmDespatchSerial(), Form)
            ' *** v2.2.14.1A ***
            Case "frmDespatchSOPallet"
                NewForm = CType(New frmDespatchSOPallet(), Form)
            Case "frmDespatchTruckLoading"
                NewForm = CType(New frmDespatchTruckLoading(), Form)
                ' *** v2.29.1.0 ***
            Case "frmGS1Scanner"
                NewForm = CType(New frmGS1Scanner(), Form)
            Case "frmLabel"
                ' *** vRF3 ***
                NewForm = CType(New frmLabel(), Form)
                ' *** v2.10.1.2A ***
            Case "frmMapProductBarcode"
                NewForm = CType(New frmMapProductBarcode(), Form)
            Case "frmPicking"
                NewForm = CType(New frmPicking(), Form)
                ' *** 2.6.1.1D ***
            Case "frmPicking2"
                NewForm = CType(New frmPicking2(), Form)
                ' *** vRF3.26.3.0 ***
            Case "frmPickingAdhoc"
                NewForm = CType(New frmPickingAdhoc(), Form)
                ' *** vRF3 ***
            Case "frmPutaway"
                NewForm = CType(New frmPutaway(), Form)
            Case "frmQueryLocation"
                NewForm = CType(New frmQueryLocation(), Form)
            Case "frmQueryPallet"
                NewForm = CType(New frmQueryPallet(), Form)
            Case "frmQueryProduct"
                NewForm = CType(New frmQueryProduct(), Form)
                ' *** v2.1.1.5 ***
            Case "frmQueryCarton"
                NewForm = CType(New frmQueryCarton(), Form)
            Case "frmQuerySerial"
                NewForm = CType(New frmQuerySerial(), Form)
            Case "frmQuerySKU"
                NewForm = CType(New frmQuerySKU(), Form)
                ' *** v3.12.1.0 ***
            Case "frmQueryWholeLoose"
                NewForm = CType(New frmQueryWholeLoose(), Form)
            Case "frmReceiving"
                NewForm = CType(New frmReceiving(), Form)
            Case "frmReceivingPallet"
                NewForm = CType(New frmReceivingPallet(), Form)
                ' *** vRF3 ***
            Case "frmRelocate"
                HideWaitCursor()
                Return OpenForm("frmRelocate2", InOpenSilently)
            Case "frmRelocate1"
                NewForm = CType(New frmRelocate1(), Form)
            Case "frmRelocate2"
                NewForm = CType(New frmRelocate2(), Form)

            Case "frmRelocatePallet"
                NewForm = CType(New frmRelocatePallet(), Form)
            Case "frmRelocateQty"
                NewForm = CType(New frmRelocateQty(), Form)
            Case "frmReplenishment"
                NewForm = CType(New frmReplenishment(), Form)
            Case "frmReverseTrx"
                NewForm = CType(New frmReverseTrx(), Form)
            Case "frmSetup"
                NewForm = CType(New frmSetup(), Form)
            Case "frmSelectByLocation"
                NewForm = CType(New frmSelectByLocation(), Form)
                ' *** v2.31.1.0A ***
            Case "frmSignature"
                NewForm = CType(New frmSignature(), Form)
            Case "frmStockCount"
                NewForm = CType(New frmStockCount(), Form)
            Case "frmStockCountQtyRecording"
                NewForm = CType(New frmStockCountQtyRecording(), Form)
            Case "frmStockCountQtyRecording"
                NewForm = CType(New frmStockCountQtyRecording(), Form)
            ' *** v2.19.1.4A ***
            Case "frmSwapRecordingSerial"
                NewForm = CType(New frmSwapRecordingSerial(), Form)

            Case "frmUserDefaults"
                NewForm = CType(New frmUserDefaults(), Form)
                ' *** v2.5.3.0 ***
            Case "frmTest"
                NewForm = CType(New frmTest(), Form)
            ' An unknown name still returns a form: an frmError carrying the message, with an
            ' error sound. The caller never gets Nothing.
            Case Else
                NewForm = CType(New frmError(), Form)
                g_ErrorMessage = "Form " & InFormName & " does not exist!"
                Sound_Error()
                CType(NewForm, frmError).txtErrorMsg.Text = "Form " & InFormName & " does not exist!"
        End Select

        ' An error screen is never saved as the last program. The stored value is the created
        ' form's Name, which can differ from InFormName for shared-class keys.
        If NewForm.Name <> "frmError" Then
            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_PROGRAM", NewForm.Name)
        End If

        ' Only the exact string "320X320" takes this path; other form factors keep the scaling set
        ' on each form.
        If g_DeviceInfo.ScreenFormFactor = "320X320" Then
            NewForm.AutoScaleMode = AutoScaleMode.None
            NewForm.PerformAutoScale()
        End If

        ' The form is registered even when opened silently, so a later OpenForm call with the same
        ' name finds and shows this instance.
        g_OpenedForms.Add(NewForm)
        ' A silent open creates and registers the form without displaying it.
        If InOpenSilently = False Then
            NewForm.Show()
        End If
        HideWaitCursor() ' Wait cursor
        Return NewForm
    End Function

End Module
