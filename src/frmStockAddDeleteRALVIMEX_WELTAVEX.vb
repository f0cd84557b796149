' Drives a handheld stock-recording screen built on Windows CE forms. On load it sizes the form,
' sets up the menu and list views, clears header and detail fields, fills the client from the
' shared g_Client and, when that is not empty, calls the stocktake-number lookup. The Activated
' handler switches on m_LastActiveControlName, copies g_frmPopup.SelectedResult into the matching
' field when IsSelected is true, clears the marker and picks the next control through
' g_FocusControl. On close the form is passed to CloseForm only when MinimizeBox is False.
Partial Public Class frmStockAddDeleteRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnP_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lvwP_Listview As System.Windows.Forms.ListView
    Friend WithEvents Label4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label10 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label16 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnH_StartRecording As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtT_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents cboT_SerialNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents txtT_LastSerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnH_Client As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtH_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnT_EndScan As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabAddSerials As System.Windows.Forms.TabPage
    Friend WithEvents txtA_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnA_Grade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA_ItemNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA_UDF3 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA_UDF2 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA_UDF1 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA_SerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel7 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel8 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblOrigPltNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA_CartonLimit As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnA_Remove As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtA_SerialCount As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnA_Add As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA_CloseCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA_CartonDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel

    '#Region "Events"

    Private Sub frmStockCount_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Stays 0 unless the item popup returned a selection, so in the btnA_ItemNo case an
        ' unselected popup always sends focus back to the item field.
        Dim intNoOfLines As Integer

        ' An empty name means no popup result is waiting. Each matched case resets it to "" so a
        ' later activation does not repeat the same handling.
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName

                Case "btnH_Client"
                    m_LastActiveControlName = ""

                    If g_frmPopup.IsSelected Then
                        ' Only a different client resets the screen; picking the same client again
                        ' keeps what was already entered.
                        If g_frmPopup.SelectedResult <> txtH_Client.Text Then
                            ClearHeader()
                            ClearDetails()
                            txtH_Client.Text = g_frmPopup.SelectedResult
                            ' The new client is stored and then revalidated, after the clears
                            ' above, so the stocktake lookup runs against empty header and detail
                            ' fields.
                            RememberClient(txtH_Client.Text)

                            '***** Validate Header *****
                            RF3_STKCOUNT_RECORDING_GET_STOCKTAKE_NO()
                        End If
                    End If

                    g_FocusControl = txtH_Client

                ' This case and btnPalletDetails only clear the marker and change no field or
                ' focus.
                Case "btnH_WONo"
                    m_LastActiveControlName = ""

                Case "btnT_CartonDetails"
                    m_LastActiveControlName = ""
                    g_FocusControl = cboT_CartonNo

                Case "btnA_CartonDetails"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtA_SerialNo.Text Then
                            txtA_SerialNo.Text = g_frmPopup.SelectedResult
                        End If
                    End If

                    ' Focus moves to the first empty field in the order item, grade, serial.
                    If txtA_ItemNo.Text = "" Then
                        g_FocusControl = txtA_ItemNo
                    ElseIf txtA_Grade.Text = "" Then
                        g_FocusControl = txtA_Grade
                    Else
                        g_FocusControl = txtA_SerialNo
                    End If

                Case "btnA_ItemNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtA_ItemNo.Text Then
                            txtA_ItemNo.Text = g_frmPopup.SelectedResult
                            ' The per-user LAST_ACCESSED_ITEM_NO setting is written only when the
                            ' item actually changes.
                            Call CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_ITEM_NO", txtA_ItemNo.Text)
                        End If
                        ' Runs on any selection, even of the same item. A result of 0 is treated
                        ' like a missing item: if an item is chosen but GetCartonLimit returns 0,
                        ' focus returns to txtA_ItemNo although it holds text.
                        intNoOfLines = GetCartonLimit()
                    End If

                    ' VB Or evaluates both sides; either an empty item or a zero limit keeps focus
                    ' on the item field.
                    If txtA_ItemNo.Text = "" Or intNoOfLines = 0 Then
                        g_FocusControl = txtA_ItemNo
                    ElseIf txtA_Grade.Text = "" Then
                        g_FocusControl = txtA_Grade
                    Else
                        g_FocusControl = txtA_SerialNo
                    End If

                Case "btnA_Grade"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtA_Grade.Text Then
                            txtA_Grade.Text = g_frmPopup.SelectedResult
                        End If
                    End If

                    ' Unlike the other cases, an empty item number is not checked here; only the
                    ' grade decides the focus.
                    If txtA_Grade.Text = "" Then
                        g_FocusControl = txtA_Grade
                    Else
                        g_FocusControl = txtA_SerialNo
                    End If

                Case "btnPalletDetails"
                    m_LastActiveControlName = ""
            End Select
        End If

    End Sub

    Private Sub frmStockCountCartonCount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modUI.InitFormSize(Me)
        modUI.InitMainMenu1(mainMenu1, PanelA, PanelB)

        '****** Initialize Listviews ******
        InitListViews()

        ' Fields are cleared before the client is filled, so the lookup below starts from blank
        ' header and details.
        ClearHeader()
        ClearDetails()

        '***** Set Warehouse *****
        txtH_Client.Text = g_Client

        ' The location's warehouse is taken from the user profile, not from the screen.
        m_Location.Warehouse = g_UserProfile.Warehouse

        If Not txtH_Client.Text = "" Then
            RF3_STKCOUNT_RECORDING_GET_STOCKTAKE_NO()
        End If

        ' Initial button state: only Start Recording is enabled; Stop Recording and End Scan start
        ' disabled.
        btnH_StartRecording.Enabled = True
        btnT_StopRecording.Enabled = False
        btnT_EndScan.Enabled = False

        ' In debug mode the location is pre-filled from the per-user LAST_ACCESSED_LOCATION
        ' setting.
        If clsDebugInfo.DebugEnabled Then
            txtH_Location.Text = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_LOCATION")
        End If

        ' Captions are applied last, after all fields and button states are set.
        Call ML_InitCaptions(Me)

    End Sub

    Private Sub frmPickingCarton_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' When MinimizeBox is True the form is not passed to CloseForm.
        If Me.MinimizeBox = False Then
            CloseForm(Me)
        End If

    End Sub

    '#End Region

End Class
