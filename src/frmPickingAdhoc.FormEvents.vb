' Handles the form-level events of an ad hoc picking form and builds its two pallet-content list
' views. The Activated handler reads m_LastActiveControlName, which holds a lookup button name.
' That name decides which textbox takes g_frmPopup.SelectedResult, which follow-up check or pallet
' load runs, and which control is stored in g_FocusControl. Load sets up the menu, escape-code
' behaviour on each scan textbox, the list views, client validation and the default Qty
' transaction mode, then gives the first focus. SetFocusTrxFields picks the next input control for
' tab page 3, 4 or 5 and does nothing for any other value.
Partial Public Class frmPickingAdhoc
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Windows Form Designer generated code "


#End Region

#Region " Variables Declaration "

#End Region

#Region " Transaction Selection "
    ''' <summary>
    ''' Manage event when form is activates.
    ''' </summary>
    ''' <param name="sender">Object which raises the event</param>
    ''' <param name="e">EventArgs object that contains the event data.</param>
    ''' <remarks>
    ''' This event set/reset the g_FocusControl variable to send the focus to the textbox, which
    '''   will lose the focus next time it is called by the txtBox_LostFocus event.
    ''' All controls that must be greyed out when form loses the focus will be enable/disable here.
    ''' </remarks>
    Private Sub frmPickingAdhoc_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs only when a button name was recorded, so an empty name leaves every field and
        ' g_FocusControl unchanged.
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                '-------------------------------------------------------------------------------------------------------------------------------------
                'First page controls
                Case "btnH_Client"
                    ' Each case clears the name before doing any work, so any activation raised
                    ' while the case runs, for example by an error message box, finds an empty
                    ' name and does nothing.
                    m_LastActiveControlName = ""
                    ' The New SO button is updated only when the helper returns True; otherwise it
                    ' keeps its previous enabled state. It is enabled only for the exact flag
                    ' value "Y".
                    If Process_frm_Activated_btnClient(txtH_Client, txtH_SONo, m_ClientInfo, Me) Then
                        If m_ClientInfo.PickingCreateSONumFlag = "Y" Then
                            btnH_NewSONo.Enabled = True
                        Else
                            btnH_NewSONo.Enabled = False
                        End If
                    End If

                Case "btnH_Customer"
                    m_LastActiveControlName = ""
                    ' If nothing was selected, the textbox keeps its text, and focus still depends
                    ' on whether a customer is already present.
                    If g_frmPopup.IsSelected Then
                        ' Comparing first leaves the textbox untouched when the same value is
                        ' picked again.
                        If g_frmPopup.SelectedResult <> txtH_Customer.Text Then txtH_Customer.Text = g_frmPopup.SelectedResult
                    End If
                    If txtH_Customer.Text = "" Then
                        g_FocusControl = txtH_Customer
                    Else
                        g_FocusControl = txtH_SONo
                    End If

                Case "btnH_SONo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtH_SONo.Text Then
                            txtH_SONo.Text = g_frmPopup.SelectedResult
                            ' SelectedResult2 fills the customer only when it is empty, so a
                            ' customer already entered is kept even if the picked SO belongs to
                            ' another.
                            If txtH_Customer.Text = "" Then txtH_Customer.Text = g_frmPopup.SelectedResult2
                            ' Pallet details load only when client, SO and customer are all
                            ' non-empty. For example, a picked SO with an empty customer and an
                            ' empty SelectedResult2 loads nothing.
                            If txtH_Client.Text <> "" And txtH_SONo.Text <> "" And txtH_Customer.Text <> "" Then
                                GetMobilePalletDetails(False)
                            End If
                        End If
                    End If
                    ' Focus returns to the SO textbox whether or not a value was picked.
                    g_FocusControl = txtH_SONo

                Case "btnH_MobileLocation"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtH_MobileLocation.Text Then
                            txtH_MobileLocation.Text = g_frmPopup.SelectedResult
                            ' CheckMobileLocation runs only for a changed value, so picking the
                            ' current location again does not recheck it.
                            CheckMobileLocation()
                        End If
                    End If
                    If txtH_MobileLocation.Text = "" Then
                        g_FocusControl = txtH_MobileLocation
                    Else
                        g_FocusControl = txtH_Customer
                    End If

                Case "btnTL_SourceLocation"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtTL_SourceLocation.Text Then
                            txtTL_SourceLocation.Text = g_frmPopup.SelectedResult
                            ' The location object gets the user's warehouse and the picked code
                            ' before AvailStatus is read. Any status other than the exact string
                            ' AVAIL, an empty one included, rejects the location.
                            m_SourceLocation.Warehouse = g_UserProfile.Warehouse
                            m_SourceLocation.Location = txtTL_SourceLocation.Text
                            If m_SourceLocation.AvailStatus <> "AVAIL" Then
                                Sound_Error()
                                ErrorMsgBox("Location " & txtTL_SourceLocation.Text & " is not in AVAIL status (" & _
                                         m_SourceLocation.AvailStatus & ") and cannot be transacted from.", Me.Text)
                                ' Both the object and the textbox are cleared, so the empty-text
                                ' test below sends focus back to the source location field.
                                m_SourceLocation.Location = ""
                                txtTL_SourceLocation.Text = ""
                            End If
                        End If
                    End If
                    If txtTL_SourceLocation.Text = "" Then
                        g_FocusControl = txtTL_SourceLocation
                    Else
                        g_FocusControl = txtTL_SourcePalletNo
                    End If

                Case "btnTL_SourcePalletNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtTL_SourcePalletNo.Text Then
                            txtTL_SourcePalletNo.Text = g_frmPopup.SelectedResult
                            ' The flag is set only for a newly picked pallet, just before
                            ' GetSourcePalletDetails runs. Re-picking the same pallet skips both
                            ' steps.
                            m_TrxLocPageShowEmptyPalletMessage = True
                            GetSourcePalletDetails()
                        End If
                    End If
                    If txtTL_SourcePalletNo.Text = "" Then
                        g_FocusControl = txtTL_SourcePalletNo
                    Else
                        ' Focus stays on the pallet field while it is empty and moves on to the
                        ' carton field once a pallet is present.
                        g_FocusControl = txtTL_CartonNo
                    End If

                '-------------------------------------------------------------------------------------------------------------------------------------
                'Undo page controls
                Case "btnU_DestLocation"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtU_DestLocation.Text Then
                            txtU_DestLocation.Text = g_frmPopup.SelectedResult
                            m_UndoLocation.Warehouse = g_UserProfile.Warehouse
                            m_UndoLocation.Location = txtU_DestLocation.Text
                            ' Same AVAIL rule as the source location, but the message leaves out
                            ' the actual status.
                            If m_UndoLocation.AvailStatus <> "AVAIL" Then
                                Sound_Error()
                                ErrorMsgBox("Location " & txtU_DestLocation.Text & " is not in AVAIL status.", Me.Text)
                                m_UndoLocation.Location = ""
                                ' Clearing the text sends focus back to the destination location
                                ' field.
                                txtU_DestLocation.Text = ""
                            End If
                        End If
                    End If
                    If txtU_DestLocation.Text = "" Then
                        g_FocusControl = txtU_DestLocation
                    Else
                        g_FocusControl = txtU_DestPalletNo
                    End If

                Case "btnU_DestPalletNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtU_DestPalletNo.Text Then
                            txtU_DestPalletNo.Text = g_frmPopup.SelectedResult
                            m_UndoPageShowEmptyPalletMessage = True
                            GetUndoPalletDetails()
                        End If
                    End If
                    ' Unlike the other lookups, focus stays on the destination pallet field
                    ' whether or not a pallet was found.
                    g_FocusControl = txtU_DestPalletNo
            End Select
            ' Also clears any name that matched none of the cases, so an unknown button name is
            ' dropped rather than handled on a later activation.
            m_LastActiveControlName = ""
        End If
    End Sub
    ''' <summary>
    ''' Manage event when form is closed.
    ''' </summary>
    ''' <param name="sender">Object which raises the event</param>
    ''' <param name="e">EventArgs object that contains the event data.</param>
    ''' <remarks>
    ''' The form is closed when it has no minimize box.
    ''' </remarks>
    Private Sub frmPickingAdhoc_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' CloseForm runs only when the form has no minimize box; a form that shows one skips it.
        If Not Me.MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub
    ''' <summary>
    ''' Manage event when form is closing.
    ''' </summary>
    ''' <param name="sender">Object which raises the event</param>
    ''' <param name="e">CancelEventArgs object that contains the event data.</param>
    Private Sub frmPickingAdhoc_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The CancelEventArgs is passed on, so ClosingForm can cancel the close.
        ClosingForm(Me, e)
    End Sub
    ''' <summary>
    ''' Manage event when form is loaded.
    ''' </summary>
    ''' <param name="sender">Object which raises the event</param>
    ''' <param name="e">EventArgs object that contains the event data.</param>
    ''' <remarks>
    ''' The form's caption, size and menu options are initialised.
    ''' Some default values and textboxes are cleared.
    ''' Depends on the client parameter, calculate the New SO Number flag.
    ''' Init the form controls and variables.
    ''' Setfocus to the appropriate control.
    ''' </remarks>
    Private Sub frmPickingAdhoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(Me.mainMenu1, PanelA, PanelB)
        ' Every scan textbox on all pages copies the device's EscCodeEnabled setting, so the same
        ' behaviour applies on each page.
        txtH_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtH_MobileLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtH_Customer.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtH_SONo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        txtTL_SourceLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTL_SourcePalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtTL_CartonNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtT_CartonNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtT_Qty.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtT_ItemNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        txtU_DestLocation.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtU_DestPalletNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        txtT3_SKUNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtT3_SerialNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        ' The columns are built before the debug block below can call GetMobilePalletDetails.
        InitListView()

        ' The New SO button needs both an existing client and the flag "Y". For example,
        ' ClientExists False with flag "Y" leaves it disabled.
        Process_frm_Load_ClientValidation(txtH_Client, m_ClientInfo)
        If m_ClientInfo.ClientExists = True And m_ClientInfo.PickingCreateSONumFlag = "Y" Then
            btnH_NewSONo.Enabled = True
        Else
            btnH_NewSONo.Enabled = False
        End If

        txtH_MobileLocation.Text = ""
        txtH_MobileLocationStatus.Text = ""
        ' Both SO creation buttons start disabled on every load.
        btnH_CreateSOHeader.Enabled = False
        btnH_CreateSODetails.Enabled = False

        txtTL_SourcePalletNo.Text = ""

        ' Clears the transaction-location and undo pages, so each load starts them empty.
        ClearTrx1Page()
        ClearUndoPage()

        lblT3_SKUCount.Text = ""
        lblT3_LastSKUNo.Text = ""
        lblT3_SerialCount.Text = ""
        lblT3_LastSerialNo.Text = ""

        ' Qty mode is checked by default, and EnableTrxFields is given that radio button to set up
        ' the matching fields.
        rbT_Qty.Checked = True
        EnableTrxFields(rbT_Qty)

        'Init Captions
        ML_InitCaptions(Me)

        ' An empty client starts input at the client field; a validated, pre-filled client skips
        ' straight to the mobile location.
        If txtH_Client.Text = "" Then
            SetFocusTextbox(txtH_Client, False)
        Else
            SetFocusTextbox(txtH_MobileLocation, False)
        End If

        ' Only when debugging is on and the debug user ID matches a fixed value, the header is
        ' pre-filled with fixed test values. The same CheckMobileLocation and
        ' GetMobilePalletDetails(False) calls run as after a popup pick. This happens after focus
        ' was already set.
        If clsDebugInfo.DebugEnabled Then
            If clsDebugInfo.DebugUserID = "TESTUSR" Then
                txtH_Client.Text = "DEMO-CLT"
                g_Client = txtH_Client.Text
                m_ClientInfo.Client = txtH_Client.Text
                txtH_MobileLocation.Text = "MB-09-001-01"
                txtH_MobileLocationStatus.Text = "AVAIL"
                CheckMobileLocation()
                txtH_Customer.Text = "SAMPLE-CUS"
                txtH_SONo.Text = "VSO02095"
                GetMobilePalletDetails(False)
            End If
        End If
    End Sub
#End Region

#Region " Listview Initialisation "
    ''' <summary>
    ''' Initialise the listview controls which will display the pallet contents.
    ''' </summary>
    ''' <remarks>
    ''' lvwD_MobilePalletContents
    ''' lvwTL_SourcePalletContents
    ''' </remarks>
    Private Sub InitListView()
        ' Both list views get the same 29 headers. The second argument is 0 for SKU and Serial in
        ' both views, and for RecNum only in the mobile view. InitListView is called from Load;
        ' the mobile view's columns are added without clearing first.
        With lvwD_MobilePalletContents
            With .Columns
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Type", -1, ""))
                .Add(LV_GridColumnHeader("Item #", -1, ""))
                .Add(LV_GridColumnHeader("Qty", -1, ""))
                .Add(LV_GridColumnHeader("SKU #", 0, ""))
                .Add(LV_GridColumnHeader("Carton #", -1, ""))
                .Add(LV_GridColumnHeader("Serial #", 0, ""))
                .Add(LV_GridColumnHeader("Item Desc", -1, ""))
                .Add(LV_GridColumnHeader("RecNum", 0, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Grade", -1, ""))
                .Add(LV_GridColumnHeader("Lot No", -1, ""))
                .Add(LV_GridColumnHeader("Batch No", -1, ""))
                .Add(LV_GridColumnHeader("Cust Lot", -1, ""))
                .Add(LV_GridColumnHeader("Item Size", -1, ""))
                .Add(LV_GridColumnHeader("Item Color", -1, ""))
                .Add(LV_GridColumnHeader("Item Class", -1, ""))
                .Add(LV_GridColumnHeader("Expiry Date", -1, ""))
                .Add(LV_GridColumnHeader("Mfg Date", -1, ""))
                .Add(LV_GridColumnHeader("Supplier", -1, ""))
                .Add(LV_GridColumnHeader("Owner", -1, ""))
                .Add(LV_GridColumnHeader("Country", -1, ""))
                .Add(LV_GridColumnHeader("PPQ Packing", -1, ""))
                .Add(LV_GridColumnHeader("PPQ Qty", -1, ""))
                .Add(LV_GridColumnHeader("UDF1", -1, ""))
                .Add(LV_GridColumnHeader("UDF2", -1, ""))
                .Add(LV_GridColumnHeader("UDF3", -1, ""))
                .Add(LV_GridColumnHeader("UDF4", -1, ""))
                .Add(LV_GridColumnHeader("UDF5", -1, ""))
            End With
            ' Details view with full-row selection shows each pallet line as one selectable grid
            ' row.
            .FullRowSelect = True
            .View = System.Windows.Forms.View.Details
        End With

        ' This view clears its items and columns before adding headers, so calling it again
        ' rebuilds the same 29 columns.
        With lvwTL_SourcePalletContents
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Type", -1, ""))
                .Add(LV_GridColumnHeader("Item #", -1, ""))
                .Add(LV_GridColumnHeader("Qty", -1, ""))
                .Add(LV_GridColumnHeader("SKU #", 0, ""))
                .Add(LV_GridColumnHeader("Carton #", -1, ""))
                .Add(LV_GridColumnHeader("Serial #", 0, ""))
                .Add(LV_GridColumnHeader("Item Desc", -1, ""))
                .Add(LV_GridColumnHeader("RecNum", -1, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Grade", -1, ""))
                .Add(LV_GridColumnHeader("Lot No", -1, ""))
                .Add(LV_GridColumnHeader("Batch No", -1, ""))
                .Add(LV_GridColumnHeader("Cust Lot", -1, ""))
                .Add(LV_GridColumnHeader("Item Size", -1, ""))
                .Add(LV_GridColumnHeader("Item Color", -1, ""))
                .Add(LV_GridColumnHeader("Item Class", -1, ""))
                .Add(LV_GridColumnHeader("Expiry Date", -1, ""))
                .Add(LV_GridColumnHeader("Mfg Date", -1, ""))
                .Add(LV_GridColumnHeader("Supplier", -1, ""))
                .Add(LV_GridColumnHeader("Owner", -1, ""))
                .Add(LV_GridColumnHeader("Country", -1, ""))
                .Add(LV_GridColumnHeader("PPQ Packing", -1, ""))
                .Add(LV_GridColumnHeader("PPQ Qty", -1, ""))
                .Add(LV_GridColumnHeader("UDF1", -1, ""))
                .Add(LV_GridColumnHeader("UDF2", -1, ""))
                .Add(LV_GridColumnHeader("UDF3", -1, ""))
                .Add(LV_GridColumnHeader("UDF4", -1, ""))
                .Add(LV_GridColumnHeader("UDF5", -1, ""))
            End With
            .FullRowSelect = True
            .View = System.Windows.Forms.View.Details
        End With
    End Sub
#End Region

#Region " Set Focus Control "
    ''' <summary>
    ''' Select the appropriate control which should receive the focus fromm the appropriate page
    ''' </summary>
    ''' <param name="InTabControlPage">Integer identifier of the tab page</param>
    Private Sub SetFocusTrxFields(ByVal InTabControlPage As Integer)
        ' Page 3 is the Qty entry page, 5 the SKU/serial page and 4 the undo page; any other value
        ' leaves focus where it is.
        Select Case InTabControlPage
            Case 3
                ' Only Qty mode sets focus here. Empty fields are filled in order. For example,
                ' carton "C1" with an empty Qty focuses Qty, and once both are filled focus goes
                ' to Item No.
                If rbT_Qty.Checked Then
                    If txtT_CartonNo.Text = "" Then
                        SetFocusTextbox(txtT_CartonNo, False)
                    ElseIf txtT_Qty.Text = "" Then
                        SetFocusTextbox(txtT_Qty, False)
                    Else
                        SetFocusTextbox(txtT_ItemNo, False)
                    End If
                End If
            Case 5
                ' When neither the SKU nor the Serial radio button is checked, no control gets
                ' focus.
                If rbT3_SKU.Checked Then
                    SetFocusTextbox(txtT3_SKUNo, False)
                ElseIf rbT3_Serial.Checked Then
                    SetFocusTextbox(txtT3_SerialNo, False)
                End If
            Case 4
                ' The destination location is asked for first; once it has text, focus moves to
                ' the destination pallet.
                If txtU_DestLocation.Text = "" Then
                    SetFocusTextbox(txtU_DestLocation, False)
                Else
                    SetFocusTextbox(txtU_DestPalletNo, False)
                End If
        End Select
    End Sub

#End Region

End Class
