' Partial form code for a carton-receiving screen with five tabs: header, detail, transaction,
' history and undo. It handles the menu actions, clears each tab, loads settings, and fills the
' detail fields from the selected list row. Popup lookups take two steps. A button click stores
' its own name in m_LastActiveControlName and opens g_frmPopup. When the form is activated again,
' frmReceivingCarton_Activated reads the popup result for that name, updates the fields and sets
' g_FocusControl. The clear helpers call each other in a fixed order, and clearing the header
' always goes through the unsaved-header prompt first.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Math
Imports WMS_RF3_ClassLibrary
Imports NetworkPrintingHelper
Imports WMS_RF3_ControlLibrary

Partial Public Class frmReceivingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

#Region " Declarations "
#End Region

#Region " Event Handlers (MenuItem) "
    ''' <summary>
    ''' MenuItem1 clears only the current tab. SelectedIndex follows the tab order header, detail,
    ''' transaction, history, undo, and the detail tab has no clear action.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Clear All Textboxes
        Select Case TabControl1.SelectedIndex
            Case 0      ' Header Tab
                ClearAll()
                SetFocusTextbox(txtH_ReceiptNo, False)

            Case 1      ' Detail Tab


            Case 2      ' Transaction Tab
                ClearTrxPage()
                cboT_PalletNo.Focus()

            Case 3      ' Transaction History Tab
                Sound_Attention()
                ' The history list is emptied only on Yes; answering No leaves the history
                ' untouched.
                If YesNoMsgBox("Are you sure you want to clear the transaction history?", "Confirm", 1) = MsgBoxResult.Yes Then
                    lvwTH_Listview.Items.Clear()
                    ClearTrxHistoryPage()
                End If

            Case 4      ' Undo Tab
                ClearUndoPage()
                cboU_PalletNo.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' MenuItem2 works only on the header tab, where it reloads the receipt through
    ''' GetReceiptRecord; on every other tab it does nothing.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                GetReceiptRecord()

            Case 1

            Case 2

            Case 3

            Case 4

        End Select

    End Sub
#End Region

#Region " Methods "

    ''' <summary>
    ''' The header is cleared first so that any save prompt appears while the header values are
    ''' still on screen.
    ''' </summary>
    Private Sub ClearAll()
        ClearHeaderPage()
        ClearDetailPage()
        lvwD_Listview.Items.Clear()
        cboT_PalletNo.Items.Clear()
        lblT_UnclosePallets.Text = ""
        ' The item boxes are blanked before ClearTrxPage and ClearUndoPage run, so those methods
        ' see no item and also drop the pallet selection and its related state.
        txtT_ItemNo.Text = ""
        txtT_ItemNo.Tag_Validating = ""
        ClearTrxPage()
        cboU_PalletNo.Items.Clear()
        txtU_ItemNo.Text = ""
        ClearUndoPage()
    End Sub

    ' 28 Feb 2020
    Private Sub PromptSaveReceiptHeader()
        ' Prompt user to save info if changed
        If m_bReceiptHeaderChanged Then
            ' The prompt appears only when PO No or Doc Ref No is non-empty and differs from its
            ' Tag_Validating value. For example, with PO "A1", tag "A1" and an empty Doc Ref,
            ' there is no prompt even though the changed flag is set.
            If (txtH_PONo.Text <> "" And (txtH_PONo.Text <> txtH_PONo.Tag_Validating)) Or _
               (txtH_DocRefNo.Text <> "" And (txtH_DocRefNo.Text <> txtH_DocRefNo.Tag_Validating)) Then
                Sound_Error()
                ErrorMsgBox("Receipt header changes has not been saved!", Me.Text)
                If YesNoMsgBox("Do you want to save the changes to the receipt header?", Me.Text, 1) = MsgBoxResult.Yes Then
                    SaveReceiptHeader()
                End If
            End If
            ' The flag is reset and the save button hidden whatever the user answers, so each
            ' change is prompted for at most once.
            m_bReceiptHeaderChanged = False
            btnH_SaveReceiptHeader.Visible = False
        End If
    End Sub

    Private Sub ClearHeaderPage()
        ' Every path that clears the header, including ClearAll, popup selections and form load,
        ' can therefore show the save dialogs.
        PromptSaveReceiptHeader()

        txtH_ReceiptNo.Text = ""
        txtH_PONo.Text = ""
        txtH_DocRefNo.Text = ""
        txtH_Status.Text = ""
        txtH_Supplier.Text = ""
    End Sub

    Private Sub ClearDetailPage()
        txtD_ItemNo.Text = ""
        txtD_ItemDescription.Text = ""
        txtD_BatchNo.Text = ""
        txtD_QtyReq.Text = ""
        txtD_QtyRcvd.Text = ""
        txtD_QtyBal.Text = ""
        lblD_UOM.Text = ""
    End Sub

    Private Sub ClearTrxPage()
        ' While a pallet is selected the location is kept; once the pallet text is blank, a
        ' leftover location is removed.
        If cboT_PalletNo.Text = "" And txtT_Location.Text <> "" Then       ' 02 Jan 2015
            txtT_Location.Text = ""                                        ' 02 Jan 2015
        End If

        ' The pallet text is dropped only when no item is entered, so clearing in the middle of an
        ' item keeps the current pallet.
        If txtT_ItemNo.Text = "" Then
            cboT_PalletNo.Text = ""
        End If

        T_ClearTextBoxes(True)          ' 02 Jul 2010

        ' Only clear if no more cartons to work with the pallet
        If cboT_PalletNo.Text = "" Then
            ' These fields and the pallet state are reset together, so CurrentPalletNo, the carton
            ' count and the status stay in step with an empty pallet box.
            txtT_PalletCartonCount.Text = ""            ' 27 Feb 2020
            txtT_LastCartonNo.Text = ""                 ' 02 Jan 2015
            txtT_Location.Text = ""                     ' 03 Nov 2015
            CurrentPalletNo = ""
            CurrentPalletCartonCount = 0                ' 02 Jul 2010
            CurrentPalletStatus = ""                    ' 27 Jun 2013
        End If
    End Sub

    Private Sub ClearTrxHistoryPage()
        txtTH_CartonNo.Text = ""
        txtTH_ItemNo.Text = ""
        txtTH_Qty.Text = ""
        txtTH_BatchNo.Text = ""     ' 04 May 2015
        txtTH_PalletNo.Text = ""
        lvwTH_Listview.Items.Clear()
    End Sub

    Private Sub ClearUndoPage()
        ' The pallet is kept if an item is still entered. Because the item is blanked just below,
        ' a second call clears the pallet and the last carton number as well.
        If txtU_ItemNo.Text = "" Then
            cboU_PalletNo.Text = ""     ' 02 Jan 2015
        End If

        txtU_ItemNo.Text = ""
        txtU_BatchNo.Text = ""          ' 04 May 2015
        txtU_CartonNo.Text = ""
        txtU_Qty.Text = ""

        If cboU_PalletNo.Text = "" Then     ' 02 Jan 2015
            txtU_LastCartonNo.Text = ""     ' 02 Jan 2015
        End If                              ' 02 Jan 2015
    End Sub

    ''' <summary>
    ''' The early exit means activations that do not follow a popup do nothing. Each case also
    ''' clears the name before acting, so a result is consumed only once.
    ''' </summary>
    Private Sub frmReceivingCarton_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim tempString1 As String
        Dim tempString2 As String

        If m_LastActiveControlName = "" Then Exit Sub

        Select Case m_LastActiveControlName
            Case "btnH_Client"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    ' The header and detail are cleared only when a different client is chosen;
                    ' picking the same client keeps the loaded receipt.
                    If g_frmPopup.SelectedResult <> txtH_Client.Text Then
                        ClearHeaderPage()
                        ClearDetailPage()
                        txtH_Client.Text = g_frmPopup.SelectedResult
                        RememberClient(txtH_Client.Text)    ' 15 Jun 2017
                    End If
                End If
                g_FocusControl = txtH_Client

            Case "btnH_ReceiptNo"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    ' The popup returns receipt, PO and doc ref as SelectedResult, SelectedResult2
                    ' and SelectedResult3, and the record is fetched only when a receipt number
                    ' came back.
                    If g_frmPopup.SelectedResult <> txtH_ReceiptNo.Text Then
                        ClearHeaderPage()
                        ClearDetailPage()
                        txtH_ReceiptNo.Text = g_frmPopup.SelectedResult
                        txtH_PONo.Text = g_frmPopup.SelectedResult2
                        txtH_DocRefNo.Text = g_frmPopup.SelectedResult3
                        If txtH_ReceiptNo.Text <> "" Then
                            GetReceiptRecord()
                        End If
                    End If
                    ' Once a receipt is present, focus moves on to the PO box; otherwise it stays
                    ' on the receipt box.
                    If txtH_ReceiptNo.Text <> "" Then
                        g_FocusControl = txtH_PONo
                    Else
                        g_FocusControl = txtH_ReceiptNo
                    End If
                Else
                    g_FocusControl = txtH_ReceiptNo
                End If

            Case "btnH_PONo"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    ' The PO popup returns the same three results, so its first result is compared
                    ' with the receipt number, not with the PO.
                    If g_frmPopup.SelectedResult <> txtH_ReceiptNo.Text Then
                        ClearHeaderPage()
                        ClearDetailPage()
                        txtH_ReceiptNo.Text = g_frmPopup.SelectedResult
                        txtH_PONo.Text = g_frmPopup.SelectedResult2
                        txtH_DocRefNo.Text = g_frmPopup.SelectedResult3
                        If txtH_ReceiptNo.Text <> "" Then
                            GetReceiptRecord()
                        End If
                    End If
                    g_FocusControl = txtH_PONo
                Else
                    g_FocusControl = txtH_PONo
                End If

            Case "btnT_Grade"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    If g_frmPopup.SelectedResult <> txtT_Grade.Text Then
                        txtT_Grade.Text = g_frmPopup.SelectedResult
                    End If
                End If
                g_FocusControl = txtT_Grade

            Case "btnT_PopupPickface"
                m_LastActiveControlName = ""
                If g_frmPopup.IsSelected Then
                    ' SelectedResult2 holds the warehouse of the chosen location. A location from
                    ' another warehouse shows an error and leaves txtT_Location unchanged.
                    If g_frmPopup.SelectedResult2 <> g_UserProfile.Warehouse Then       ' 21 Jul 2015
                        Sound_Error()
                        ErrorMsgBox("Locations in " & g_frmPopup.SelectedResult2 & " warehouse cannot be selected." & vbNewLine & vbNewLine & _
                                    "Please choose a location in " & g_UserProfile.Warehouse & ".", Me.Text)
                    Else
                        txtT_Location.Text = g_frmPopup.SelectedResult
                    End If
                End If
                g_FocusControl = txtT_Location

            Case "btnT_ViewPallet"
                m_LastActiveControlName = ""
                ' After viewing a pallet, focus goes back to the item box if it is empty, and
                ' otherwise to the carton box.
                If txtT_ItemNo.Text = "" Then
                    g_FocusControl = txtT_ItemNo
                Else
                    g_FocusControl = txtT_CartonNo
                End If

            Case "TabControl1_SERIALS"      ' 28 Dec 2018
                ' We either receive a single serial to be received OR have just returned from doing a capture
                m_LastActiveControlName = ""
                ' This case acts only on the transaction tab (index 2). The item and carton
                ' numbers come from per-user config entries written by the serial screen, and the
                ' carton is added automatically only when both are non-empty.
                If CurrentTabControlPage = 2 Then       ' TRANSACTION tab page ?
                    tempString1 = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "frmMiscRecordSerialCarton_ITEM_NO")
                    tempString2 = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "frmMiscRecordSerialCarton_CARTON_NO")
                    If tempString1 <> "" And tempString2 <> "" Then
                        ' Auto receive the carton as well
                        txtT_ItemNo.Text = tempString1
                        ' Tag_Validating is set to the same value as the text, so the item is
                        ' treated as already validated before T_DisplayItemQty runs.
                        txtT_ItemNo.Tag_Validating = tempString1
                        txtT_ItemDescription.Text = ""
                        T_DisplayItemQty(True)
                        txtT_CartonNo.Text = tempString2
                        AddCartonToPallet()
                    End If
                    ' Erase entries so that if NOT capturing serial and just scanning a serial and receiving it, the system will not pick up a wrong entry
                    CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_CARTON_NO", "")
                    ' Both entries are blanked even when nothing was received, so a later return
                    ' from the serial screen cannot reuse stale values.
                    CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "frmMiscRecordSerialCarton_ITEM_NO", "")
                End If

            Case Else

        End Select
        ' This final reset also covers names handled by Case Else.
        m_LastActiveControlName = ""
    End Sub

    ''' <summary>
    ''' The subitem order here is relied on by lvwD_Listview_SelectedIndexChanged: 1 item, 2
    ''' required, 3 received, 4 balance, 5 UOM, 6 grade and 9 description. Lot No and Batch No have
    ''' width 0, so they are hidden but still hold values.
    ''' </summary>
    Private Sub InitListView()
        With lvwD_Listview
            .Items.Clear()
            With .Columns
                .Clear()

                .Add("#", 30, HorizontalAlignment.Left)
                .Add("Item No", 100, HorizontalAlignment.Left)
                .Add("Req", 70, HorizontalAlignment.Right)
                .Add("Rcvd", 70, HorizontalAlignment.Right)      ' 15 Dec 2013
                .Add("Bal", 70, HorizontalAlignment.Right)
                .Add("UOM", -2, HorizontalAlignment.Left)
                .Add("Grade", -2, HorizontalAlignment.Left)
                .Add("Lot No", 0, HorizontalAlignment.Left)
                .Add("Batch No", 0, HorizontalAlignment.Left)
                .Add("Item Desc", -2, HorizontalAlignment.Left)
            End With
            .FullRowSelect = True
            .View = View.Details
        End With

        With Me.lvwTH_Listview
            .Items.Clear()
            With .Columns
                .Clear()

                .Add("#", 30, HorizontalAlignment.Left)
                .Add("Carton No", 130, HorizontalAlignment.Left)     ' 21 Dec 2019 CartonNo size was 150 causing the screen to jiggle sideways
                .Add("Item No", 100, HorizontalAlignment.Left)
                .Add("Qty", 70, HorizontalAlignment.Right)
                .Add("UOM", -2, HorizontalAlignment.Left)
                .Add("Pallet", -2, HorizontalAlignment.Left)
                .Add("Time", -2, HorizontalAlignment.Left)
            End With
            .FullRowSelect = True
            .View = View.Details
        End With
    End Sub

    Private Sub frmReceivingCarton_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        InitListView()

        With cboD_ItemDisplayMode
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Add(ML_Text("Open Items"))       ' 1
            .Items.Add(ML_Text("Received Items"))     ' 2
            .Items.Add(ML_Text("All Items"))        ' 0
        End With
        ' Setting SelectedIndex from its initial state raises SelectedIndexChanged, which runs
        ' D_Refresh during load.
        cboD_ItemDisplayMode.SelectedIndex = 0
        If lvwD_Listview.Items.Count > 0 Then
            lvwD_Listview.Items.Item(0).Selected = True
        End If

        ' The Add button, and the Remove button below, are enabled only for access level 40 or
        ' higher.
        If g_UserProfile.UserAccessLevel >= 40 Then
            btnT_Add.Enabled = True
        Else
            btnT_Add.Enabled = False
        End If
        ' The grade starts at "01" in both the box and m_T_PreviousGrade, so the two agree before
        ' any item is selected.
        m_T_PreviousGrade = "01"
        txtT_Grade.Text = "01"
        lblT_UnclosePallets.Text = ""

        If g_UserProfile.UserAccessLevel >= 40 Then
            btnU_Remove.Enabled = True
        Else
            btnU_Remove.Enabled = False
        End If

        cboU_PalletNo.Items.Clear()
        lvwD_Listview.Items.Clear()
        lvwTH_Listview.Items.Clear()
        ' These clears run after the lists are emptied. ClearHeaderPage prompts only if
        ' m_bReceiptHeaderChanged is already set.
        ClearHeaderPage()
        ClearDetailPage()
        ClearTrxPage()
        ClearTrxHistoryPage()
        ClearUndoPage()
        ' 25 May 2011
        txtH_Client.Text = g_Client

        ' 16 Jul 2019
        m_CartonLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        ' Index (1) takes the value element from the config read. ALT mode uses the ALT label name
        ' as read, while any other mode uses the STD name and falls back to the built-in label
        ' name when it is blank.
        If m_CartonLabelMode = "ALT" Then
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        Else
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
            If m_CartonLabelName = "" Then
                m_CartonLabelName = "SYSRPT - RF CHECKIN CARTON LABEL"
            End If
        End If
        ' 12 Jul 2021
        m_PalletLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_MODE")(1)
        ' Pallet labels follow the same ALT/STD rule and fallback as carton labels.
        If m_PalletLabelMode = "ALT" Then
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_ALT")(1)
        Else
            m_PalletLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_PALLET_LABEL_STD")(1)
            If m_PalletLabelName = "" Then
                m_PalletLabelName = "SYSRPT - RF CHECKIN PALLET LABEL"
            End If
        End If
        ' When debugging is enabled, the user's last receipt and PO are refilled from user config
        ' to save re-entry.
        If clsDebugInfo.DebugEnabled Then
            txtH_ReceiptNo.Text = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_RECEIPT_NO")
            txtH_PONo.Text = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_PO_NO")
        End If

        SetFocusTextbox(txtH_Client, False)
    End Sub

    Private Sub frmReceivingCarton_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' CloseForm is called only when MinimizeBox is False.
        If MinimizeBox = False Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub lvwD_Listview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwD_Listview.SelectedIndexChanged
        Dim i As Integer

        ' The loop copies every selected row in turn, so with several rows selected the last one
        ' wins. The grade is kept in m_D_Grade for btnD_Select_Click.
        For Each i In lvwD_Listview.SelectedIndices
            txtD_ItemNo.Text = lvwD_Listview.Items(i).SubItems(1).Text          ' 01 Oct 2018
            txtD_ItemDescription.Text = lvwD_Listview.Items(i).SubItems(9).Text
            txtD_QtyReq.Text = CDbl2(lvwD_Listview.Items(i).SubItems(2).Text)
            txtD_QtyRcvd.Text = CDbl2(lvwD_Listview.Items(i).SubItems(3).Text)
            txtD_QtyBal.Text = CDbl2(lvwD_Listview.Items(i).SubItems(4).Text)
            lblD_UOM.Text = lvwD_Listview.Items(i).SubItems(5).Text
            m_D_Grade = lvwD_Listview.Items(i).SubItems(6).Text
        Next
    End Sub

    Private Sub D_ClearTextBoxes()
        txtD_ItemNo.Text = ""
        txtD_ItemDescription.Text = ""
        txtD_QtyReq.Text = ""
        txtD_QtyRcvd.Text = ""
        txtD_QtyBal.Text = ""
        lblD_UOM.Text = ""
        txtD_BatchNo.Text = ""
    End Sub

    ''' <summary>
    ''' Changing the display mode reloads the detail list through D_Refresh.
    ''' </summary>
    Private Sub cboReceiptItemDisplayMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboD_ItemDisplayMode.SelectedIndexChanged
        D_Refresh()
    End Sub

    Private Sub btnD_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Refresh.Click
        D_Refresh()
    End Sub

    ''' <summary>
    ''' D_Refresh clears the detail fields and both pallet lists, reloads item quantities and
    ''' pallets for the receipt, and then marks the detail tab as not dirty.
    ''' </summary>
    Private Sub D_Refresh()
        D_ClearTextBoxes()
        cboT_PalletNo.Items.Clear()
        cboU_PalletNo.Items.Clear()
        RF3_RECEIPT_GET_ASN_ITEM_QTY()
        RF3_RECEIPT_GET_RECEIPT_PALLET()
        m_btabDetail_Dirty = False
    End Sub

    Private Sub btnD_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnD_Select.Click
        ' Selection needs an item with a non-zero balance; for example, a balance of "0" converts
        ' to 0 and is rejected as fully received.
        If txtD_ItemNo.Text = "" Then Exit Sub
        If CDbl2(txtD_QtyBal.Text) = 0 Then
            Sound_Error()
            ErrorMsgBox("Item " & txtD_ItemNo.Text & " has been fully received.", Me.Text)
            Exit Sub
        End If

        ' Refresh product info if client or item no changed
        If m_ProductInfo.Client <> txtH_Client.Text Or m_ProductInfo.ItemNo <> txtD_ItemNo.Text Then
            m_ProductInfo.Client = txtH_Client.Text
            m_ProductInfo.ItemNo = txtD_ItemNo.Text
        End If

        ' An item is rejected when its serial flag is "N" or blank, so only serial-numbered
        ' products go on to the transaction tab.
        If m_ProductInfo.SerialNoFlag = "N" Or m_ProductInfo.SerialNoFlag = "" Then
            Sound_Error()
            ErrorMsgBox("Item No " & m_ProductInfo.ItemNo & " is not defined as a Serial No product.", Me.Text)
            Exit Sub
        End If

        ' The item and grade are copied to the transaction tab, and the grade is also stored as
        ' m_T_PreviousGrade before switching to tab index 2.
        txtT_ItemNo.Text = txtD_ItemNo.Text               ' Item No
        txtT_Grade.Text = m_D_Grade
        m_T_PreviousGrade = m_D_Grade
        T_DisplayItemQty(False)
        txtT_ItemNo.Tag_Validating = txtT_ItemNo.Text       ' 01 Oct 2018

        ' Goto TRANSACTION tabpage
        TabControl1.SelectedIndex = 2
    End Sub

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Client.Click
        ' The button name stored here is what frmReceivingCarton_Activated matches on when the
        ' popup closes.
        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupClient(Me, txtH_Client, txtH_ReceiptNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub btnReceiptNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_ReceiptNo.Click
        m_LastActiveControlName = CType(sender, Button).Name
        ' The receipt popup is limited to the client currently entered and starts from the receipt
        ' number already typed.
        g_frmPopup.PopupOpenReceipts(Me, txtH_ReceiptNo, txtH_Client.Text, txtH_ReceiptNo.Text, "NORMAL")
    End Sub

    Private Sub btnH_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnH_Get.Click
        GetReceiptRecord()
    End Sub
#End Region

End Class
