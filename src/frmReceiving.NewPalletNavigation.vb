' Handles the receiving form's New Pallet buttons, its tab-page navigation and three
' attribute-matching helpers. A New Pallet click first requires a client. It then gets a fresh
' pallet number from SP_RF3_GET_NEW_PALLET_NO for the page that was clicked, copies that number
' into sibling page combos and CurrentPalletNo, and resets m_PalletInfo. SwitchTabPage and
' TabControl1_SelectedIndexChanged share m_CurrentTabControlPage and m_PreviousTabControlPage:
' setting TabControl1.SelectedIndex raises the event, which re-enters SwitchTabPage with the flag
' False, so both must keep those two fields consistent. The matching helpers treat an empty
' string, 1/1/1900 or zero as "any value".
Option Explicit On 

Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports NetworkPrintingHelper

Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Controls"

#End Region

#Region "Global Variables"


#End Region


#Region "Screen Packout"

    ''' <summary>
    ''' One handler serves four buttons and branches on the clicked button's Name, so each Case
    ''' label must match a designer name exactly; otherwise the click does nothing past the client
    ''' check. A client is required because every branch passes txtH_Client.Text to the pallet
    ''' number and carton count procedures.
    ''' </summary>
    Private Sub btnT_NewPallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTQ_NewPallet.Click, btnTHB_NewPallet.Click, btnTSK_NewPallet.Click, btnTPC_NewPallet.Click
        Dim ButtonName As String

        If txtH_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", Me.Text)
            ' Records the page the user was on before being sent to the Header page, so later
            ' navigation can return to it.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(EnumTabSubFunction.Header, True)
            SetFocusTextbox(txtH_Client, False)
            Exit Sub
        End If

        ButtonName = CType(sender, Button).Name
        Select Case ButtonName
            Case "btnTSK_NewPallet"
                txtTSK_Location.Text = ""
                ' When the site allows only one open pallet, any entry in the combo's item list
                ' counts as an open pallet. The first entry is selected and no new number is
                ' requested.
                If g_SiteInfo.ReceivingAllowMultiplePallets = False Then
                    If cboTSK_PalletNo.Items.Count > 0 Then
                        Sound_Error()
                        ErrorMsgBox("Please close pallet " & cboTSK_PalletNo.Items(0).ToString & " before starting a new pallet.", "New Pallet No")
                        cboTSK_PalletNo.SelectedIndex = 0
                        Exit Sub
                    End If
                End If
                ' The new number goes to the SKU combo, the qty-type combo and CurrentPalletNo, so
                ' both pages and later processing work on the same pallet.
                cboTSK_PalletNo.Text = SP_RF3_GET_NEW_PALLET_NO(txtH_Client.Text, "")
                cboTQ_PalletNo.Text = cboTSK_PalletNo.Text
                CurrentPalletNo = cboTSK_PalletNo.Text

                ' The View Pallet button is coloured after the new client and pallet number are
                ' assigned: red when PL_Status reads "DATA ENTRY", black otherwise.
                m_PalletInfo.ListProcessingMode = EnumPalletInfoProcessingMode.Clear
                m_PalletInfo.Client = txtH_Client.Text
                m_PalletInfo.PalletNo = cboTSK_PalletNo.Text
                If m_PalletInfo.PL_Status = "DATA ENTRY" Then
                    btnTSK_ViewPallet.ForeColor = System.Drawing.Color.Red
                Else
                    btnTSK_ViewPallet.ForeColor = System.Drawing.Color.Black
                End If

            ' Same single-pallet check and number allocation as the SKU branch. Focus then goes to
            ' the first empty field: item number, then PPQ packing, and otherwise back to the
            ' pallet combo.
            Case "btnTPC_NewPallet"
                txtTPC_Location.Text = ""
                If g_SiteInfo.ReceivingAllowMultiplePallets = False Then
                    If cboTPC_PalletNo.Items.Count > 0 Then
                        Sound_Error()
                        ErrorMsgBox("Please close pallet " & cboTPC_PalletNo.Items(0).ToString & " before starting a new pallet.", "New Pallet No")
                        cboTPC_PalletNo.SelectedIndex = 0
                        Exit Sub
                    End If
                End If
                cboTPC_PalletNo.Text = SP_RF3_GET_NEW_PALLET_NO(txtH_Client.Text, "")
                cboTQ_PalletNo.Text = cboTPC_PalletNo.Text
                CurrentPalletNo = cboTPC_PalletNo.Text

                m_PalletInfo.ListProcessingMode = EnumPalletInfoProcessingMode.Clear
                m_PalletInfo.Client = txtH_Client.Text
                m_PalletInfo.PalletNo = cboTPC_PalletNo.Text
                If m_PalletInfo.PL_Status = "DATA ENTRY" Then
                    btnTPC_ViewPallet.ForeColor = System.Drawing.Color.Red
                Else
                    btnTPC_ViewPallet.ForeColor = System.Drawing.Color.Black
                End If

                If txtTPC_ItemNo.Text = "" Then
                    SetFocusTextbox(txtTPC_ItemNo, False)
                Else
                    If txtTPC_PPQPacking.Text = "" Then
                        SetFocusTextbox(txtTPC_PPQPacking, False)
                    Else
                        SetFocusComboBox(cboTPC_PalletNo, False)
                    End If
                End If

            ' The qty-type page copies its new number into both the SKU and PPQ combos, so all
            ' three pages show the same pallet.
            Case "btnTQ_NewPallet"
                txtTQ_Location.Text = ""
                If g_SiteInfo.ReceivingAllowMultiplePallets = False Then
                    If cboTQ_PalletNo.Items.Count > 0 Then
                        Sound_Error()
                        ErrorMsgBox("Please close pallet " & cboTQ_PalletNo.Items(0).ToString & " before starting a new pallet.", "New Pallet No")
                        cboTQ_PalletNo.SelectedIndex = 0
                        Exit Sub
                    End If
                End If
                cboTQ_PalletNo.Text = SP_RF3_GET_NEW_PALLET_NO(txtH_Client.Text, "")
                cboTSK_PalletNo.Text = cboTQ_PalletNo.Text
                cboTPC_PalletNo.Text = cboTQ_PalletNo.Text
                CurrentPalletNo = cboTQ_PalletNo.Text

                m_PalletInfo.ListProcessingMode = EnumPalletInfoProcessingMode.Clear
                m_PalletInfo.Client = txtH_Client.Text
                m_PalletInfo.PalletNo = cboTQ_PalletNo.Text
                If m_PalletInfo.PL_Status = "DATA ENTRY" Then
                    btnTQ_ViewPallet.ForeColor = System.Drawing.Color.Red
                Else
                    btnTQ_ViewPallet.ForeColor = System.Drawing.Color.Black
                End If

                ' An empty pallet number skips the database query and sets the carton count to 0.
                If CurrentPalletNo = "" Then
                    CurrentPalletCartonCount = 0
                Else
                    CurrentPalletCartonCount = SP_RF3_QUERY_PALLET_CARTON_COUNT(txtH_Client.Text, CurrentPalletNo)
                End If

                ' Focus walks item, grade, UOM and then qty, stopping at the first empty field.
                ' For example, item "A1" with an empty grade focuses the grade box.
                If txtTQ_ItemNo.Text = "" Then
                    SetFocusTextbox(txtTQ_ItemNo, False)
                Else
                    If txtTQ_Grade.Text = "" Then
                        SetFocusTextbox(txtTQ_Grade, False)
                    Else
                        If txtTQ_UOM.Text = "" Then
                            SetFocusTextbox(txtTQ_UOM, False)
                        Else
                            SetFocusTextbox(txtTQ_Qty, False)
                        End If
                    End If
                End If

            ' Unlike the other branches, this one has no single-pallet check and copies its number
            ' into no other page's combo.
            Case "btnTHB_NewPallet"
                txtTHB_Location.Text = ""
                cboTHB_PalletNo.Text = SP_RF3_GET_NEW_PALLET_NO(txtH_Client.Text, "")
                CurrentPalletNo = cboTHB_PalletNo.Text

                m_PalletInfo.ListProcessingMode = EnumPalletInfoProcessingMode.Clear
                m_PalletInfo.Client = txtH_Client.Text
                m_PalletInfo.PalletNo = cboTHB_PalletNo.Text

                ' Besides the carton count, the pallet status is cleared for an empty number;
                ' otherwise it is taken from m_PalletInfo.State after the new client and pallet
                ' number are set.
                If CurrentPalletNo = "" Then
                    CurrentPalletCartonCount = 0
                    CurrentPalletStatus = ""
                Else
                    CurrentPalletCartonCount = SP_RF3_QUERY_PALLET_CARTON_COUNT(txtH_Client.Text, CurrentPalletNo)
                    CurrentPalletStatus = m_PalletInfo.State
                End If

                SetFocusTextbox(txtTHB_CartonNo, False)

        End Select
    End Sub

#End Region


#Region "Screen Navigation"

    ''' <summary>
    ''' Sets the soft-key captions, enables them and moves focus for the target page. It then
    ''' selects that page only when InSetSelectedIndexFlag is True. The event handler calls it with
    ''' False, because the tab is already showing.
    ''' </summary>
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer

        ' first check to see if page is called from an external window
        If InTargetTabPage > EnumTabSubFunction.ExternalLocate Then

            ' return to form that called this page.
            TabControl1.SelectedIndex = m_PreviousTabControlPage
            ' Setting SelectedIndex raises SelectedIndexChanged, which re-enters this function for
            ' the restored page before this line runs.
            m_CurrentTabControlPage = m_PreviousTabControlPage

            Exit Function
        End If

        ' update Softkey text and enable based on the active tabpage
        Select Case InTargetTabPage

            Case EnumTabSubFunction.Header
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Get")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

            Case EnumTabSubFunction.Detail
                MenuItem1.Text = ML_Text("Det Lines")
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
                ' The detail list is reloaded only when the dirty flag is set. Receipts whose
                ' header has ASNFlag "Y" use the ASN refresh.
                If m_btabDetail_Dirty Then
                    If m_ReceiptHeader.ASNFlag = "Y" Then
                        D_Refresh_ASN()
                    Else
                        D_Refresh()
                    End If
                End If

            ' Pallet is a target that is resolved to a concrete page by a recursive call, which
            ' also selects that page. InTargetTabPage is replaced and the flag cleared so the
            ' final block does not select a second time. Order of precedence: customisation code,
            ' then a previous page that was one of the four quantity pages, then DefaultTrxMethod.
            ' For example, with previous page Header and method "PPQCTN", QtyType_PPQ is chosen;
            ' an unknown method gives QtyTypeNew.
            Case EnumTabSubFunction.Pallet
                ' The "BELDAVIK" or "2" customisation always wins over the previous page and
                ' the client's default method.
                If m_ClientInfo.CustomisationCode = "BELDAVIK" Or m_ClientInfo.CustomisationCode = "2" Then
                    SwitchTabPage(EnumTabSubFunction.PalletBeldaVik)
                    InTargetTabPage = EnumTabSubFunction.PalletBeldaVik
                    InSetSelectedIndexFlag = False
                Else
                    If m_PreviousTabControlPage = EnumTabSubFunction.QtyType_SKUs Then
                        SwitchTabPage(EnumTabSubFunction.QtyType_SKUs)
                        InTargetTabPage = EnumTabSubFunction.QtyType_SKUs
                        InSetSelectedIndexFlag = False
                    ElseIf m_PreviousTabControlPage = EnumTabSubFunction.QtyType_PPQ Then
                        SwitchTabPage(EnumTabSubFunction.QtyType_PPQ)
                        InTargetTabPage = EnumTabSubFunction.QtyType_PPQ
                        InSetSelectedIndexFlag = False
                    ElseIf m_PreviousTabControlPage = EnumTabSubFunction.QtyTaskEntry Then
                        SwitchTabPage(EnumTabSubFunction.QtyTaskEntry)
                        InTargetTabPage = EnumTabSubFunction.QtyTaskEntry
                        InSetSelectedIndexFlag = False
                    ElseIf m_PreviousTabControlPage = EnumTabSubFunction.QtyTypeNew Then
                        SwitchTabPage(EnumTabSubFunction.QtyTypeNew)
                        InTargetTabPage = EnumTabSubFunction.QtyTypeNew
                        InSetSelectedIndexFlag = False
                    Else ' default, go to project specific page
                        If m_ClientInfo.DefaultTrxMethod = "SKU" Then
                            SwitchTabPage(EnumTabSubFunction.QtyType_SKUs)
                            InTargetTabPage = EnumTabSubFunction.QtyType_SKUs
                            InSetSelectedIndexFlag = False
                        ElseIf m_ClientInfo.DefaultTrxMethod = "PPQCTN" Then
                            SwitchTabPage(EnumTabSubFunction.QtyType_PPQ)
                            InTargetTabPage = EnumTabSubFunction.QtyType_PPQ
                            InSetSelectedIndexFlag = False
                        Else
                            SwitchTabPage(EnumTabSubFunction.QtyTypeNew)
                            InTargetTabPage = EnumTabSubFunction.QtyTypeNew
                            InSetSelectedIndexFlag = False
                        End If
                    End If

                End If

            ' Focus goes to the first empty field in the order pallet, carton, item, grade, UOM,
            ' and otherwise qty.
            Case EnumTabSubFunction.PalletBeldaVik
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
                If cboTHB_PalletNo.Text = "" Then
                    cboTHB_PalletNo.Focus()
                Else
                    If txtTHB_CartonNo.Text = "" Then
                        SetFocusTextbox(txtTHB_CartonNo, False)
                    Else
                        If txtTHB_ItemNo.Text = "" Then
                            SetFocusTextbox(txtTHB_ItemNo, False)
                        Else
                            If txtTHB_Grade.Text = "" Then
                                SetFocusTextbox(txtTHB_Grade, False)
                            Else
                                If txtTHB_UOM.Text = "" Then
                                    SetFocusTextbox(txtTHB_UOM, False)
                                Else
                                    SetFocusTextbox(txtTHB_Qty, False)
                                End If
                            End If
                        End If
                    End If
                End If

            Case EnumTabSubFunction.QtyTypeNew
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
                If cboTQ_PalletNo.Text = "" Then
                    cboTQ_PalletNo.Focus()
                Else
                    If txtTQ_ItemNo.Text = "" Then
                        SetFocusTextbox(txtTQ_ItemNo, False)
                    Else
                        If txtTQ_Grade.Text = "" Then
                            SetFocusTextbox(txtTQ_Grade, False)
                        Else
                            If txtTQ_UOM.Text = "" Then
                                SetFocusTextbox(txtTQ_UOM, False)
                            Else
                                SetFocusTextbox(txtTQ_Qty, False)
                            End If
                        End If
                    End If
                End If

            ' A carton number is demanded only when the carton checkbox is ticked. The SKU box is
            ' focused only while Panel_TSK is enabled; otherwise focus is left where it is.
            Case EnumTabSubFunction.QtyType_SKUs
                MenuItem1.Text = ML_Text("Header")
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
                If cboTSK_PalletNo.Text = "" Then
                    cboTSK_PalletNo.Focus()
                Else
                    If (chkTSK_CartonNo.Checked = True) And (txtTSK_CartonNo.Text = "") Then
                        SetFocusTextbox(txtTSK_CartonNo, False)
                    Else
                        If Panel_TSK.Enabled = True Then
                            SetFocusTextbox(txtTSK_SkuNo, False)
                        End If
                    End If
                End If

            ' This page and the next few pages only get soft-key captions; focus is not moved for
            ' them here.
            Case EnumTabSubFunction.QtyType_PPQ
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

            Case EnumTabSubFunction.QtyTaskEntry
                MenuItem1.Text = ML_Text("Header")
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

            Case EnumTabSubFunction.PackOutData, EnumTabSubFunction.PackOutPallet
                MenuItem1.Text = ML_Text("Header")
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

            Case EnumTabSubFunction.PO_View, EnumTabSubFunction.PO_ViewCarton, EnumTabSubFunction.PO_ViewSKU
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

            Case EnumTabSubFunction.PO_SelectSKU, EnumTabSubFunction.PO_SelectPalletNo
                MenuItem1.Text = ML_Text("Header")
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

            ' Exit pages blank and disable the first soft key, leaving only Back.
            Case EnumTabSubFunction.ExitReprint
                MenuItem1.Text = ""
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = False
                MenuItem2.Enabled = True

            Case EnumTabSubFunction.ExitPallet
                MenuItem1.Text = ""
                MenuItem2.Text = ML_Text("Back")
                MenuItem1.Enabled = False
                MenuItem2.Enabled = True

        End Select

        ' Previous is taken from current before the change. The event raised by setting
        ' SelectedIndex sees the same current value, and its nested call runs the caption and
        ' focus code for the page a second time.
        If InSetSelectedIndexFlag = True Then
            ' finally activate desired Tabsheet
            m_PreviousTabControlPage = m_CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If

        ' Current is read back from the control rather than from InTargetTabPage, so it matches
        ' the page actually shown, including after a Pallet redirect or when the flag is False.
        m_CurrentTabControlPage = TabControl1.SelectedIndex

    End Function

    ''' <summary>
    ''' Runs for both user tab taps and code that sets SelectedIndex.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' When the page being left is Pallet, the previous page is kept, so the Pallet redirect in
        ' SwitchTabPage still sees the quantity page the user came from. Passing False stops
        ' SwitchTabPage from setting SelectedIndex again and re-raising this event.
        If m_CurrentTabControlPage <> EnumTabSubFunction.Pallet Then
            ' store the previous tab control page (for later use)
            m_PreviousTabControlPage = m_CurrentTabControlPage
        End If

        ' move(or not) the focus to a specific control on the tab page
        SwitchTabPage(TabControl1.SelectedIndex, False)

    End Sub

#End Region

#Region "Attribute Validations"


    ''' <summary>
    ''' For example, ("", "RED") gives True, ("RED", "RED") gives True and ("RED", "BLUE") gives
    ''' False. A blank check value only matches a blank or identical list value.
    ''' </summary>
    Private Function AttrMatchString(ByVal InLVIString As String, ByVal InCheckString As String) As Boolean
        ' if the LVI's string is empty, ignore it. 
        ' otherwise, check to see if it matches the desired value.
        If InLVIString = "" Then
            AttrMatchString = True
        ElseIf InLVIString = InCheckString Then
            AttrMatchString = True
        Else
            AttrMatchString = False
        End If

    End Function

    ''' <summary>
    ''' The sentinel 1/1/1900 stands for "no date", so a required date of exactly that day can never
    ''' be enforced. For example, (1/1/1900, any date) gives True.
    ''' </summary>
    Private Function AttrMatchDate(ByVal InLVIDate As Date, ByVal InCheckDate As Date) As Boolean
        ' if the LVI's date is empty, ignore it. 
        ' otherwise, check to see if it matches the desired value.
        If InLVIDate = #1/1/1900# Then
            AttrMatchDate = True
        ElseIf InLVIDate = InCheckDate Then
            AttrMatchDate = True
        Else
            AttrMatchDate = False
        End If

    End Function

    ''' <summary>
    ''' Zero stands for "no requirement", so a required value of exactly 0 cannot be enforced. For
    ''' example, (0, 5) gives True, (5, 5) gives True and (5, 4) gives False.
    ''' </summary>
    Private Function AttrMatchNumber(ByVal InLVINumber As Decimal, ByVal InCheckNumber As Decimal) As Boolean
        ' if the LVI's number is empty, ignore it. 
        ' otherwise, check to see if it matches the desired value.
        If InLVINumber = 0 Then
            AttrMatchNumber = True
        ElseIf InLVINumber = InCheckNumber Then
            AttrMatchNumber = True
        Else
            AttrMatchNumber = False
        End If

    End Function

#End Region

End Class
