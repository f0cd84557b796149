' Supports the detail side of the picking form. It includes a customised carton lookup that checks
' a scanned carton against its receipt data and the outstanding pick list. It also switches the
' header between sales-order and work-order picking, and runs a menu action that either fetches a
' record or returns to the previous tab. Finally, it copies a selected list row into the shared
' pick-line record and builds the attribute summary shown under it. Both the carton lookup and the
' selection handler read list rows by fixed sub-item positions, so whatever fills the lists must
' keep that column order. RefreshDetailPage chooses which loader fills the detail list, based on
' the pick mode and the client's customisation code.
Imports System.Data.SqlServerCe
Imports Microsoft.WindowsCE.Forms
Imports WMS_RF3_ClassLibrary
Imports System.Text
Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modFunctions
Imports WMS_RF3.modSQLCE

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Returns 0 when the carton can be picked, or a negative code naming the first check that
    ''' failed: -1 no client, -2 no carton, -3 carton not found, -5 not checked in, -8 emptied, -6
    ''' empty pick list, -7 no matching outstanding line. Every failure plays the error sound, shows
    ''' a message and puts focus back on the field to correct, so callers only need to test for a
    ''' non-zero result. Codes -4 is never returned here.
    ''' </summary>
    Private Function GetCartonRecord_BELDAVIK() As Integer
        If Me.txtH_Client.Text = "" Then

            Call Sound_Error()
            Call ErrorMsgBox("Client must be specified.", Me.Text)

            ' The current page is remembered before jumping to the header tab, so the
            ' previous-page navigation can bring the user back after the client is entered.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)

            SetFocusTextbox(Me.txtH_Client, False)

            Return -1
        End If

        If Me.txtTHB_CartonNo.Text = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("Carton No must be specified.", Me.Text)

            SetFocusTextbox(Me.txtTHB_CartonNo, False)

            Return -2
        End If

        Call ShowWaitCursor()
        ' Client and carton number are set on the carton record before ItemNo, UOM, Grade and the
        ' quantities are read back from it. An empty ItemNo afterwards is taken to mean the carton
        ' was not found.
        m_CartonASNInfo.Client = Me.txtH_Client.Text
        m_CartonASNInfo.CartonNo = Me.txtTHB_CartonNo.Text
        Call HideWaitCursor()


        If m_CartonASNInfo.ItemNo = "" Then
            Call Sound_Error()
            Call ErrorMsgBox("No such Carton No found in CARTON_ASN!", Me.Text)

            SetFocusTextbox(Me.txtTHB_CartonNo, False)

            Return -3
        End If

        ' The carton details are shown before the received-record and quantity checks. The user
        ' therefore sees what was scanned even when one of the next two checks rejects it.
        Me.txtTHB_ItemNo.Text = m_CartonASNInfo.ItemNo
        Me.txtTHB_UOM.Text = m_CartonASNInfo.UOM
        Me.txtTHB_Grade.Text = m_CartonASNInfo.Grade
        Me.txtTHB_Qty.Text = m_CartonASNInfo.QtyRecNum.ToString

        ' A RecNum of zero is treated as a carton that was never checked in, and a received
        ' quantity of zero as an emptied carton. Both stop the pick before the pick list is
        ' searched.
        If m_CartonASNInfo.RecNum = 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Carton has not been checked in!", Me.Text)

            SetFocusTextbox(Me.txtTHB_CartonNo, False)

            Return -5
        End If

        If m_CartonASNInfo.QtyRecNum = 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("Carton has already been emptied! No inventory can be picked from this carton!", Me.Text)

            SetFocusTextbox(Me.txtTHB_CartonNo, False)

            Return -8
        End If

        Call ShowWaitCursor()
        ' Client and item number are assigned to the product record here. Nothing later in this
        ' function reads back from it.
        m_ProductInfo.Client = Me.txtH_Client.Text
        m_ProductInfo.ItemNo = Me.txtTHB_ItemNo.Text
        Call HideWaitCursor()


        If Me.m_lvwD_ListviewPrivate.Items.Count = 0 Then
            Call Sound_Error()
            Call ErrorMsgBox("There are no outstanding items in the Sales Order!", Me.Text)

            SetFocusTextbox(Me.txtTHB_CartonNo, False)

            Return -6
        End If

        Dim i As Integer
        Dim bFound As Boolean

        '### SPECIAL CUST CODE: 20090728
        'Initialize
        bFound = False

        ' Scans the private pick list for the first row whose sub-item 1 equals the item number
        ' and whose sub-item 8 equals the scanned carton number. Sub-item 8 is the column that the
        ' selection handler reads as the batch number. On a match, the open quantity, UOM and
        ' grade from sub-items 4, 5 and 6 are copied to the screen, and Exit For stops the scan,
        ' so later duplicate rows are ignored.
        For i = 0 To Me.m_lvwD_ListviewPrivate.Items.Count - 1
            If Me.m_lvwD_ListviewPrivate.Items(i).SubItems(1).Text = Me.txtTHB_ItemNo.Text And _
               Me.m_lvwD_ListviewPrivate.Items(i).SubItems(8).Text = Me.txtTHB_CartonNo.Text Then

                'A match is found... 
                bFound = True

                Me.txtTHB_SOQtyOpen.Text = Me.m_lvwD_ListviewPrivate.Items(i).SubItems(4).Text
                Me.txtTHB_SOUOM.Text = Me.m_lvwD_ListviewPrivate.Items(i).SubItems(5).Text
                Me.txtTHB_SOGrade.Text = Me.m_lvwD_ListviewPrivate.Items(i).SubItems(6).Text

                'Get out of Loop
                Exit For
            End If
        Next i

        If bFound = False Then
            'No such item in the Picking List...
            Call Sound_Error()
            Call ErrorMsgBox("There is no outstanding pick qty for this item " & Me.txtTHB_ItemNo.Text & " and Batch No " & Me.txtTHB_CartonNo.Text & " in the Sales Order!", Me.Text)

            SetFocusTextbox(Me.txtTHB_CartonNo, False)

            Return -7
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Sub-item positions for the extra detail columns read by lvwD_Listview_SelectedIndexChanged.
    ''' Each value must match the column order the list was filled in, or fields will be read from
    ''' the wrong column. Positions 0 to 19 and 32 are used as literals in the handler instead.
    ''' </summary>
    Private Const D_LV_SUPPLIER As Integer = 20
    Private Const D_LV_OWNER As Integer = 21
    Private Const D_LV_COUNTRY_ORIGIN As Integer = 22
    Private Const D_LV_PPQ_PACKING As Integer = 23
    Private Const D_LV_PPQ_QTY As Integer = 24
    Private Const D_LV_PH_UDF1 As Integer = 25
    Private Const D_LV_PH_UDF2 As Integer = 26
    Private Const D_LV_PH_UDF3 As Integer = 27
    Private Const D_LV_PH_UDF4 As Integer = 28
    Private Const D_LV_PH_UDF5 As Integer = 29
    Private Const D_LV_EXPIRY_DATE As Integer = 30
    Private Const D_LV_MFG_DATE As Integer = 31
    Private Const D_LV_TASK_NO As Integer = 33
    Private Const D_LV_ACTIVITY_NO As Integer = 34
    Private Const D_LV_REMARK As Integer = 35
    Private Const D_LV_SO_NO As Integer = 36
    Private Const D_LV_WO_SO_LINE_NO As Integer = 37
    Private Const D_LV_SO_UDF1 As Integer = 38
    Private Const D_LV_SO_UDF2 As Integer = 39
    Private Const D_LV_SO_UDF3 As Integer = 40
    Private Const D_LV_SO_UDF4 As Integer = 41
    Private Const D_LV_SO_UDF5 As Integer = 42
    Private Const D_LV_SO_UDF6 As Integer = 43
    Private Const D_LV_SO_UDF7 As Integer = 44
    Private Const D_LV_SO_UDF8 As Integer = 45
    Private Const D_LV_SO_UDF9 As Integer = 46
    Private Const D_LV_SO_UDF10 As Integer = 47
    Private Const D_LV_SD_UDF1 As Integer = 48
    Private Const D_LV_SD_UDF2 As Integer = 49
    Private Const D_LV_SD_UDF4 As Integer = 51
    Private Const D_LV_SD_UDF5 As Integer = 52
    Private Const D_LV_SD_UDF6 As Integer = 53
    Private Const D_LV_SD_UDF7 As Integer = 54
    Private Const D_LV_SD_UDF8 As Integer = 55
    Private Const D_LV_SD_UDF9 As Integer = 56
    Private Const D_LV_SD_UDF10 As Integer = 57
    Private Const D_LV_RECEIPT_NO As Integer = 58
    Private Const D_LV_SD_SERIAL_NO As Integer = 60

    ''' <summary>
    ''' Both radio buttons are wired to this handler, and the branch depends only on whether
    ''' rbH_PickBySO is checked. The order number box that gets disabled is greyed and cleared, so
    ''' no stale order number from the other mode stays behind. The location button is shown only in
    ''' sales-order mode.
    ''' </summary>
    Private Sub rbT_PickBySO_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbH_PickByWO.CheckedChanged, rbH_PickBySO.CheckedChanged
        If Me.rbH_PickBySO.Checked Then
            Me.txtH_SONo.Enabled = True
            Me.txtH_SONo.BackColor = System.Drawing.Color.White
            Me.btnH_SONo.Enabled = True
            Me.btnTQ_Location.Visible = True

            Me.txtH_WONo.Enabled = False
            Me.txtH_WONo.BackColor = System.Drawing.Color.Silver
            Me.txtH_WONo.Text = ""
            Me.btnH_WONo.Enabled = False
        Else
            Me.txtH_SONo.Enabled = False
            Me.txtH_SONo.BackColor = System.Drawing.Color.Silver
            Me.txtH_SONo.Text = ""
            Me.btnH_SONo.Enabled = False
            Me.btnTQ_Location.Visible = False
            Me.txtH_WONo.Enabled = True
            Me.txtH_WONo.BackColor = System.Drawing.Color.White
            Me.btnH_WONo.Enabled = True
        End If

        'Remember last mode...
        Call CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_PICK_BY_SO_MODE", CStr(IIf(Me.rbH_PickBySO.Checked, "TRUE", "FALSE")))

        Call Me.Refresh_cboD_ItemDisplayMode()
    End Sub

    ''' <summary>
    ''' The sales-order lookup opens only after the client passes validation, since the popup is
    ''' filtered by the client text. The name of the clicked button is stored before the popup is
    ''' shown.
    ''' </summary>
    Private Sub btnH_SONo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnH_SONo.Click
        'Check for client info
        If Process_btn_Click_ClientInfoValidation(Me.txtH_Client, Me.m_ClientInfo, Me) = False Then
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, Button).Name
        g_frmPopup.PopupOpenSOs(Me, Me.txtH_SONo, Me.txtH_Client.Text, "", False, True)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem2.Click
        ' On tab 0 this menu item fetches a record. On tab 1, tabs 3 to 15 and tabs 17 to 19 it
        ' returns to the previously remembered page. Tabs 2 and 16 fall through the Select and do
        ' nothing.
        Select Case Me.TabControl1.SelectedIndex
            Case 0
                Call GetRecord()
            Case 1
                Call SwitchTabPage(m_PreviousTabControlPage, True)
            Case 3 To 15, 17 To 19
                Call SwitchTabPage(m_PreviousTabControlPage, True)
        End Select
    End Sub

    ''' <summary>
    ''' Copies the selected row of the detail list into m_PickLinePrivate and fills the detail
    ''' fields from it. Because the same record is overwritten for each selected index, the last
    ''' index processed is what remains.
    ''' </summary>
    Private Sub lvwD_Listview_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwD_Listview.SelectedIndexChanged
        Dim i As Integer
        Dim strBld_ItemAttributes As System.Text.StringBuilder

        For Each i In Me.lvwD_Listview.SelectedIndices
            'Row
            With m_PickLinePrivate
                .ItemNo = Me.lvwD_Listview.Items(i).SubItems(1).Text
                .ItemDescription = Me.lvwD_Listview.Items(i).SubItems(13).Text
                ' Sub-item 32 is read as TaskActivityNo here and again below as the sales-order
                ' line number in SO mode. Task and activity numbers come from their own columns.
                .TaskActivityNo = CInt2(Me.lvwD_Listview.Items(i).SubItems(32).Text)

                'Task No 
                .TaskNo = CInt2(Me.lvwD_Listview.Items(i).SubItems(D_LV_TASK_NO).Text)
                'Activity No
                .ActivityNo = CInt2(Me.lvwD_Listview.Items(i).SubItems(D_LV_ACTIVITY_NO).Text)

                .PalletNoFrom = Me.lvwD_Listview.Items(i).SubItems(10).Text
                .ZoneFrom = Me.lvwD_Listview.Items(i).SubItems(11).Text
                .LocationFrom = Me.lvwD_Listview.Items(i).SubItems(12).Text
                .QtyReq = CDbl2(Me.lvwD_Listview.Items(i).SubItems(2).Text)
                .QtyPicked = CDbl2(Me.lvwD_Listview.Items(i).SubItems(3).Text)
                ' The balance is derived rather than read from the list. For example, a required
                ' quantity of 10 with 4 picked gives a balance of 6. Both quantities pass through
                ' CDbl2 first.
                .QtyBal = .QtyReq - .QtyPicked
                .UOM = Me.lvwD_Listview.Items(i).SubItems(5).Text
                .PalletNoTo = Me.lvwD_Listview.Items(i).SubItems(16).Text
                .DespatchStation = Me.lvwD_Listview.Items(i).SubItems(15).Text
                .Grade = Me.lvwD_Listview.Items(i).SubItems(6).Text
                .LotNo = Me.lvwD_Listview.Items(i).SubItems(7).Text
                .BatchNo = Me.lvwD_Listview.Items(i).SubItems(8).Text
                .CustomLotNo = Me.lvwD_Listview.Items(i).SubItems(9).Text
                .RecNum = CInt2(Me.lvwD_Listview.Items(i).SubItems(14).Text)
                .ItemSize = Me.lvwD_Listview.Items(i).SubItems(17).Text
                .ItemColor = Me.lvwD_Listview.Items(i).SubItems(18).Text
                .ItemClass = Me.lvwD_Listview.Items(i).SubItems(19).Text

                .Supplier = Me.lvwD_Listview.Items(i).SubItems(D_LV_SUPPLIER).Text
                .Owner = Me.lvwD_Listview.Items(i).SubItems(D_LV_OWNER).Text
                .CountryOrigin = Me.lvwD_Listview.Items(i).SubItems(D_LV_COUNTRY_ORIGIN).Text
                .PPQPacking = Me.lvwD_Listview.Items(i).SubItems(D_LV_PPQ_PACKING).Text
                .PPQQty = CDbl2(Me.lvwD_Listview.Items(i).SubItems(D_LV_PPQ_QTY).Text)
                .PH_UDF1 = Me.lvwD_Listview.Items(i).SubItems(D_LV_PH_UDF1).Text
                .PH_UDF2 = Me.lvwD_Listview.Items(i).SubItems(D_LV_PH_UDF2).Text
                .PH_UDF3 = Me.lvwD_Listview.Items(i).SubItems(D_LV_PH_UDF3).Text
                .PH_UDF4 = Me.lvwD_Listview.Items(i).SubItems(D_LV_PH_UDF4).Text
                .PH_UDF5 = Me.lvwD_Listview.Items(i).SubItems(D_LV_PH_UDF5).Text
                .Remark = Me.lvwD_Listview.Items(i).SubItems(D_LV_REMARK).Text
                ' Expiry and manufacturing dates are parsed with the user's date format. 1 January
                ' 1900 is treated further down as "no date" when the attribute summary is built.
                .ExpiryDate = DBDateFromText(Me.lvwD_Listview.Items(i).SubItems(D_LV_EXPIRY_DATE).Text, g_UserProfile.DateFormat)
                .MfgDate = DBDateFromText(Me.lvwD_Listview.Items(i).SubItems(D_LV_MFG_DATE).Text, g_UserProfile.DateFormat)

                .SONo = Me.lvwD_Listview.Items(i).SubItems(D_LV_SO_NO).Text

                ' In sales-order mode the line number comes from sub-item 32. In work-order mode
                ' it comes from the separate work-order sales-order line column.
                If Me.rbH_PickBySO.Checked Then
                    .SOLineNo = CInt2(Me.lvwD_Listview.Items(i).SubItems(32).Text)
                Else
                    .SOLineNo = CInt2(Me.lvwD_Listview.Items(i).SubItems(D_LV_WO_SO_LINE_NO).Text)
                End If

                .SO_UDF1 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SO_UDF1).Text
                .SO_UDF2 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SO_UDF2).Text
                .SO_UDF3 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SO_UDF3).Text
                .SO_UDF4 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SO_UDF4).Text
                .SO_UDF5 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SO_UDF5).Text
                .SO_UDF6 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SO_UDF6).Text
                .SO_UDF7 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SO_UDF7).Text
                .SO_UDF8 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SO_UDF8).Text
                .SO_UDF9 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SO_UDF9).Text
                .SO_UDF10 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SO_UDF10).Text

                .SD_UDF1 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SD_UDF1).Text
                .SD_UDF2 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SD_UDF2).Text
                .SD_UDF3 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SD_UDF3).Text
                .SD_UDF4 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SD_UDF4).Text
                .SD_UDF5 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SD_UDF5).Text
                .SD_UDF6 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SD_UDF6).Text
                .SD_UDF7 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SD_UDF7).Text
                .SD_UDF8 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SD_UDF8).Text
                .SD_UDF9 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SD_UDF9).Text
                .SD_UDF10 = Me.lvwD_Listview.Items(i).SubItems(D_LV_SD_UDF10).Text

                .ReceiptNo = Me.lvwD_Listview.Items(i).SubItems(D_LV_RECEIPT_NO).Text

                .SerialNoFlag = Me.lvwD_Listview.Items(i).SubItems(D_LV_SERIAL_NO_FLAG).Text
                .SDSerialNo = Me.lvwD_Listview.Items(i).SubItems(D_LV_SD_SERIAL_NO).Text

                Me.txtD_PalletNo.Text = .PalletNoFrom
                Me.txtD_Zone.Text = .ZoneFrom
                Me.txtD_Location.Text = .LocationFrom
                Me.txtD_QtyReq.Text = CStr(.QtyReq)
                Me.txtD_QtyPicked.Text = CStr(.QtyPicked)
                Me.txtD_QtyBal.Text = CStr(.QtyBal)
                Me.lblD_UOM.Text = .UOM
                ' The description text combines item number and description, for example "ITEM1 |
                ' Blue cup". Refresh_D_ItemDescription, called at the end of the loop, presents
                ' this together with the attribute text.
                m_D_ItemDescriptionText = .ItemNo & " | " & .ItemDescription

                'Get attributes
                strBld_ItemAttributes = New System.Text.StringBuilder

                'Grade
                strBld_ItemAttributes.Append("G:")
                strBld_ItemAttributes.Append(.Grade)
                ' The grade is appended even when empty, so the summary always has at least "G: |
                ' ".
                strBld_ItemAttributes.Append(" | ")

                'Batch No
                If .BatchNo <> "" Then
                    strBld_ItemAttributes.Append("BT:")
                    strBld_ItemAttributes.Append(.BatchNo)
                    strBld_ItemAttributes.Append(" | ")
                End If

                'Lot No
                If .LotNo <> "" Then
                    strBld_ItemAttributes.Append("LT:")
                    strBld_ItemAttributes.Append(.LotNo)
                    strBld_ItemAttributes.Append(" | ")
                End If

                ' Date comparisons use 1 January 1900 as the empty value, so a real date on that
                ' day would also be left out of the summary.
                If .ExpiryDate <> #1/1/1900# Then
                    strBld_ItemAttributes.Append("EX:")
                    strBld_ItemAttributes.Append(TextDate(.ExpiryDate, g_UserProfile.DateFormat))
                    strBld_ItemAttributes.Append(" | ")
                End If
                If .MfgDate <> #1/1/1900# Then
                    strBld_ItemAttributes.Append("MF:")
                    strBld_ItemAttributes.Append(TextDate(.MfgDate, g_UserProfile.DateFormat))
                    strBld_ItemAttributes.Append(" | ")
                End If

                'Size
                If .ItemSize <> "" Then
                    strBld_ItemAttributes.Append("SZ:")
                    strBld_ItemAttributes.Append(.ItemSize)
                    strBld_ItemAttributes.Append(" | ")
                End If

                'Color
                If .ItemColor <> "" Then
                    strBld_ItemAttributes.Append("CO:")
                    strBld_ItemAttributes.Append(.ItemColor)
                    strBld_ItemAttributes.Append(" | ")
                End If

                'Class
                If .ItemClass <> "" Then
                    strBld_ItemAttributes.Append("CL:")
                    strBld_ItemAttributes.Append(.ItemClass)
                    strBld_ItemAttributes.Append(" | ")
                End If

                'Country of Origin
                If .CountryOrigin <> "" Then
                    strBld_ItemAttributes.Append("CN:")
                    strBld_ItemAttributes.Append(.CountryOrigin)
                    strBld_ItemAttributes.Append(" | ")
                End If

                'Supplier
                If .Supplier <> "" Then
                    strBld_ItemAttributes.Append("SU:")
                    strBld_ItemAttributes.Append(.Supplier)
                    strBld_ItemAttributes.Append(" | ")
                End If

                'Owner
                If .Owner <> "" Then
                    strBld_ItemAttributes.Append("OW:")
                    strBld_ItemAttributes.Append(.Owner)
                    strBld_ItemAttributes.Append(" | ")
                End If

                'Product UDFs
                If .PH_UDF1 <> "" Then
                    strBld_ItemAttributes.Append("U1:")
                    strBld_ItemAttributes.Append(.PH_UDF1)
                    strBld_ItemAttributes.Append(" | ")
                End If

                If .PH_UDF2 <> "" Then
                    strBld_ItemAttributes.Append("U2:")
                    strBld_ItemAttributes.Append(.PH_UDF2)
                    strBld_ItemAttributes.Append(" | ")
                End If

                If .PH_UDF3 <> "" Then
                    strBld_ItemAttributes.Append("U3:")
                    strBld_ItemAttributes.Append(.PH_UDF3)
                    strBld_ItemAttributes.Append(" | ")
                End If

                If .PH_UDF4 <> "" Then
                    strBld_ItemAttributes.Append("U4:")
                    strBld_ItemAttributes.Append(.PH_UDF4)
                    strBld_ItemAttributes.Append(" | ")
                End If

                If .PH_UDF5 <> "" Then
                    strBld_ItemAttributes.Append("U5:")
                    strBld_ItemAttributes.Append(.PH_UDF5)
                    strBld_ItemAttributes.Append(" | ")
                End If

                ' Because every appended part ends with " | ", the last three characters are
                ' always that separator, and removing them leaves a clean list. For example, grade
                ' "A" and batch "B1" give "G:A | BT:B1 | ", which is trimmed to "G:A | BT:B1".
                If strBld_ItemAttributes.Length > 0 Then

                    'Delete the last " | "
                    strBld_ItemAttributes.Remove(strBld_ItemAttributes.Length - 3, 3)

                End If

                ' The attribute text is stored on the form rather than written to a control, so
                ' Refresh_D_ItemDescription can read both this and the description text.
                m_D_ItemAttributesText = strBld_ItemAttributes.ToString

                Call Refresh_D_ItemDescription()
            End With
        Next i
    End Sub

    ''' <summary>
    ''' The refresh button only delegates, so the same reload path can be reused from other code in
    ''' the form.
    ''' </summary>
    Private Sub btnD_Refresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnD_Refresh.Click
        RefreshDetailPage()
    End Sub

    ''' <summary>
    ''' Always clears the page before reloading, so that reloads start from an empty detail page.
    ''' </summary>
    Private Sub RefreshDetailPage()
        'Clear Page
        'So that we will also re-select the first item 
        'in cboD_ItemNo dropdown list when user clicks on the Refresh button
        ClearDetailPage()

        ' Picks one of three loaders. In sales-order mode, the customisation code "BELDAVIK" or
        ' "2" gets the customised detail query and any other code gets the standard one.
        ' Work-order mode always uses the pick-order query. The comparison is exact, so codes
        ' differing only in case take the standard branch.
        If Me.rbH_PickBySO.Checked Then
            If m_ClientInfo.CustomisationCode = "BELDAVIK" Or m_ClientInfo.CustomisationCode = "2" Then

                'Dynamically populate the ListView based on SONo and ItemNo
                '### SPECIAL CUST CODE: 20090726
                Call RF3_PICK_GET_SO_DETAIL_beldavik()

            Else

                'Dynamically populate the ListView based on SONo and ActivityNo
                Call RF3_PICK_GET_SO_DETAIL()

            End If
        Else
            'Dynamically populate the ListView based on WONo and ActivityNo
            Call RF3_PICK_GET_PICK_ORDER()
        End If

    End Sub

End Class
