' Maps SKU or barcode numbers to a product item and unit of measure on an RF form, and unmaps them
' again. The user enters a client and an item number, or a SKU, which is resolved to its item.
' GetItemInfo loads that item into m_ProductInfo and LoadBarcode lists its existing barcodes.
' MapBarcode then sends each scanned SKU, with its UOM, lowest-UOM quantity and optional
' attributes, to a stored procedure and updates the list from the result. Lookup buttons open
' g_frmPopup after recording their own name, and the Activated handler uses that name to copy the
' chosen value back and move focus. Option Compare Text makes every = and <> string test here
' case-insensitive, including the cached item check and the unmap guard.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Drawing
Imports WMS_RF3_ControlLibrary

Public Class frmMapProductBarcode

    ''' <summary>
    ''' Tab indices of TabControl1. TAB_LAST must equal the highest index, because SwitchTabPage
    ''' sends any larger target back to the previous page.
    ''' </summary>
    Const TAB_GENERAL As Integer = 0
    Const TAB_BARCODE As Integer = 1
    Const TAB_STOCK As Integer = 2
    Const TAB_UOM As Integer = 3
    Const TAB_IMAGE As Integer = 4
    Const TAB_LAST As Integer = 4

    ''' <summary>
    ''' Column indices of ListView_B. Index 0 is the row Text and 1 to 7 are sub-items. They must
    ''' stay in step with the header order in InitListView and the SubItems.Add order in LoadBarcode
    ''' and MapBarcode.
    ''' </summary>
    Const B_LV_SKU_NO As Integer = 0
    Const B_LV_SKU_UOM As Integer = 1
    Const B_LV_LOWEST_UOM As Integer = 2
    Const B_LV_LUOM_QTY As Integer = 3
    Const B_LV_ITEM_SIZE As Integer = 4
    Const B_LV_ITEM_COLOR As Integer = 5
    Const B_LV_ITEM_CLASS As Integer = 6
    Const B_LV_COUNTRY_ORIGIN As Integer = 7

    ''' <summary>
    ''' Kept by SwitchTabPage and the tab change handler, so that an out-of-range page request can
    ''' fall back to the page shown before.
    ''' </summary>
    Private CurrentTabControlPage As Integer = TAB_GENERAL
    Private PreviousTabControlPage As Integer = TAB_GENERAL

    ''' <summary>
    ''' Set to the clicked lookup button's Name just before a popup opens. The Activated handler
    ''' reads it to learn which field the popup result belongs to, then clears it so a later
    ''' activation does nothing.
    ''' </summary>
    Private m_LastActiveControlName As String      ' Name of last active control
    Private m_Initialised As Boolean = True         ' True when User Interface has been initialised (no data entry)

    Private m_CurrentPopup As String = ""           ' Remember for which field the Poppup is called
    Private m_SelectedResult As String = ""         ' Remember the result selected from the Poppup

    ' Object Declarations
    Private m_CallingForm As Windows.Forms.Form
    ''' <summary>
    ''' Cached lookups. m_ProductInfo holds the last loaded client and item, which GetItemInfo
    ''' compares with the text boxes to skip a reload. m_SKUInfo is used only to resolve an entered
    ''' SKU to its item.
    ''' </summary>
    Private m_ClientInfo As New clsClientInfo
    Private m_ProductInfo As New clsProductInfo("", "", 15)
    Private m_SKUInfo As New clsSkuInfo("", "")

    ''' <summary>
    ''' Used by MapBarcode, which builds the stored procedure parameters on cmd1 once through
    ''' InitCommandText and reuses them. UnMapBarcode declares its own local command and reader with
    ''' the same names.
    ''' </summary>
    Private cmd1 As New SqlCommand
    Private rdr As SqlDataReader = Nothing

    ''' <summary>
    ''' Runs each time the form comes to the front, including on return from g_frmPopup, and acts
    ''' only when a lookup button left its name. If the popup reports a selection, the result is
    ''' copied into the matching box. g_FocusControl is then set to that box while it is still
    ''' empty, or else to the next field to fill.
    ''' </summary>
    Private Sub frmQueryProductDefinition_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnG_Client"
                    m_LastActiveControlName = ""
                    Process_frm_Activated_btnClient(txtG_Client, txtG_ItemNo, m_ClientInfo, Me)

                    '---------------------------------------------------
                    '----------- ITEM NO Activated
                    '---------------------------------------------------
                Case "btnG_ItemNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtG_ItemNo.Text Then
                            txtG_ItemNo.Text = g_frmPopup.SelectedResult
                        End If
                        ' GetItemInfo runs after any popup selection, even an unchanged one, so
                        ' the description, UOM and attribute boxes match the chosen item.
                        GetItemInfo()
                    End If

                    If txtG_ItemNo.Text = "" Then
                        g_FocusControl = txtG_ItemNo
                    Else
                        g_FocusControl = txtG_SKUUom
                    End If

                    '---------------------------------------------------
                    '----------- SKU UOM Activated
                    '---------------------------------------------------
                Case "btnG_UOM"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtG_SKUUom.Text Then
                            txtG_SKUUom.Text = g_frmPopup.SelectedResult
                            ' Choosing the item's lowest UOM fills an empty quantity with 1,
                            ' because the lowest UOM is one lowest unit. A quantity already typed
                            ' is left alone.
                            If txtG_SKUUom.Text = m_ProductInfo.LowestUOM Then
                                If txtG_LuomQty.Text = "" Then
                                    txtG_LuomQty.Text = 1
                                End If
                            End If
                        End If
                    End If

                    If txtG_SKUUom.Text = "" Then
                        g_FocusControl = txtG_SKUUom
                    Else
                        g_FocusControl = txtG_LuomQty
                    End If

                Case "btnG_ItemSize"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtG_ItemSize.Text Then
                            txtG_ItemSize.Text = g_frmPopup.SelectedResult
                        End If
                    End If

                    If txtG_ItemSize.Text = "" Then
                        g_FocusControl = txtG_ItemSize
                    Else
                        ' The next field is the first enabled and empty one in the order color,
                        ' class, country of origin. When none is left, focus goes to SKU No for
                        ' scanning. The color and class cases below use the tail of the same
                        ' order.
                        If txtG_ItemColor.Enabled And txtG_ItemColor.Text = "" Then
                            g_FocusControl = txtG_ItemColor
                        ElseIf txtG_ItemClass.Enabled And txtG_ItemClass.Text = "" Then
                            g_FocusControl = txtG_ItemClass
                        ElseIf txtG_CountryOrigin.Enabled And txtG_CountryOrigin.Text = "" Then
                            g_FocusControl = txtG_CountryOrigin
                        Else
                            g_FocusControl = txtG_SKUNo
                        End If
                    End If

                Case "btnG_ItemColor"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtG_ItemColor.Text Then
                            txtG_ItemColor.Text = g_frmPopup.SelectedResult
                        End If
                    End If

                    If txtG_ItemColor.Text = "" Then
                        g_FocusControl = txtG_ItemColor
                    ElseIf txtG_ItemClass.Enabled And txtG_ItemClass.Text = "" Then
                        g_FocusControl = txtG_ItemClass
                    ElseIf txtG_CountryOrigin.Enabled And txtG_CountryOrigin.Text = "" Then
                        g_FocusControl = txtG_CountryOrigin
                    Else
                        g_FocusControl = txtG_SKUNo
                    End If

                Case "btnG_ItemClass"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtG_ItemClass.Text Then
                            txtG_ItemClass.Text = g_frmPopup.SelectedResult
                        End If
                    End If

                    If txtG_ItemClass.Text = "" Then
                        g_FocusControl = txtG_ItemClass
                    ElseIf txtG_CountryOrigin.Enabled And txtG_CountryOrigin.Text = "" Then
                        g_FocusControl = txtG_CountryOrigin
                    Else
                        g_FocusControl = txtG_SKUNo
                    End If

                Case "btnG_CountryOrigin"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtG_CountryOrigin.Text Then
                            txtG_CountryOrigin.Text = g_frmPopup.SelectedResult
                        End If
                    End If

                    If txtG_CountryOrigin.Text = "" Then
                        g_FocusControl = txtG_CountryOrigin
                    Else
                        g_FocusControl = txtG_SKUNo
                    End If

            End Select

            ' Also drops any name not matched by a Case above.
            m_LastActiveControlName = ""
        End If

    End Sub

    Private Sub frmMapProductBarcode_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
        'normal close, hence we disable closing
        'prevents double execution, hence ignore if control box is visible
        ' Dangerous if a stay on top app comes up, eg Doc viewer
        If Not Me.MinimizeBox Then CloseForm(Me)
    End Sub

    Private Sub frmMapProductBarcode_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnG_Client.Click
        ' The button name is stored before the popup opens. When the form is activated again, the
        ' btnG_Client case then hands the result to Process_frm_Activated_btnClient.
        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtG_Client, txtG_ItemNo, g_UserProfile.UserID, "")
    End Sub

    ''' <summary>
    ''' On Enter, ProcessText2 runs first. DI_ProcessText then checks the entry against the client's
    ''' item-number data identifier, with DIEnabledFlag passed along. A failing entry beeps, shows
    ''' the required prefix and keeps focus; a passing one is looked up by GetItemInfo.
    ''' </summary>
    Private Sub txtG_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtG_ItemNo.KeyUp
        Dim strText As String = CType(sender, Windows.Forms.TextBox).Text
        Dim txtControlName As String = CType(sender, Windows.Forms.TextBox).Name.ToString()

        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ProcessText2(txtG_ItemNo)
            If DI_ProcessText(txtG_ItemNo, _
                              m_ClientInfo.DataIdentifier.DI_ItemNo, _
                              m_ClientInfo.DIEnabledFlag) = False Then
                Sound_Error()
                ErrorMsgBox("""" & txtG_ItemNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
                SetFocusTextbox(txtG_ItemNo)
                Exit Sub
            End If
            GetItemInfo()
        End If

    End Sub

    ''' <summary>
    ''' Loads the entered item and prepares the entry fields, and requires a non-empty client and
    ''' item. When m_ProductInfo already holds the same client and item, nothing is reloaded and
    ''' focus only moves to the first field still to fill, so pressing Enter again keeps the typed
    ''' UOM, quantity and attributes.
    ''' </summary>
    Private Sub GetItemInfo()

        If txtG_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "Query")
            SetFocusTextbox(txtG_Client)
            Exit Sub
        End If

        If txtG_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified!", "Query")
            SetFocusTextbox(txtG_ItemNo)
            Exit Sub
        End If

        ' The comparison is case-insensitive under Option Compare Text. For example, ab123 entered
        ' after AB123 counts as the same item, so no reload happens.
        If m_ProductInfo.Client = txtG_Client.Text And m_ProductInfo.ItemNo = txtG_ItemNo.Text Then
            If txtG_SKUUom.Text = "" Then
                SetFocusTextbox(txtG_SKUUom)
            Else
                If txtG_LuomQty.Text = "" Then
                    SetFocusTextbox(txtG_LuomQty)
                Else
                    If m_ProductInfo.ItemSizeFlag = "Y" And txtG_ItemSize.Text = "" Then
                        SetFocusTextbox(txtG_ItemSize)
                    ElseIf m_ProductInfo.ItemColorFlag = "Y" And txtG_ItemColor.Text = "" Then
                        SetFocusTextbox(txtG_ItemColor)
                    ElseIf m_ProductInfo.ItemClassFlag = "Y" And txtG_ItemClass.Text = "" Then
                        SetFocusTextbox(txtG_ItemClass)
                    ElseIf m_ProductInfo.CountryOriginFlag = "Y" And txtG_CountryOrigin.Text = "" Then
                        SetFocusTextbox(txtG_CountryOrigin)
                    Else
                        SetFocusTextbox(txtG_SKUNo)
                    End If
                End If
            End If
            Exit Sub
        End If

        ShowWaitCursor()

        ' The keys are assigned before RecordExists is read, so the check uses the entered client
        ' and item.
        m_ProductInfo.Client = txtG_Client.Text
        m_ProductInfo.ItemNo = txtG_ItemNo.Text
        ' An entry that is not an item is tried as a SKU of the same client. On a SKU hit, the box
        ' is rewritten to the owning item number and m_ProductInfo is pointed at it, so the rest
        ' of the method works as if that item had been typed.
        If m_ProductInfo.RecordExists = False Then
            ' No such Item, check if the ItemNo entered is a SKU
            m_SKUInfo.Client = txtG_Client.Text
            m_SKUInfo.SkuNo = txtG_ItemNo.Text
            ' If the SKU is unknown too, both cached keys are blanked, so the cache test above
            ' cannot match the rejected entry on the next attempt.
            If m_SKUInfo.RecordExists = False Then
                ' No such Item either
                m_ProductInfo.ItemNo = ""
                m_SKUInfo.SkuNo = ""
                Sound_Error()
                ErrorMsgBox("No such Item No defined.", Me.Text)
                SetFocusTextbox(txtG_ItemNo)
                Exit Sub
            End If
            ' Entry is a SKU
            txtG_ItemNo.Text = m_SKUInfo.ItemNo
            m_ProductInfo.ItemNo = m_SKUInfo.ItemNo
        End If

        ' Found Item
        txtG_ItemDescription.Text = m_ProductInfo.ItemDescription

        ' UOM
        If txtG_SKUUom.Text <> m_ProductInfo.LowestUOM Then
            ' Reached only when the UOM differs from the lowest UOM: the box takes the lowest UOM
            ' and the quantity is cleared with it. A UOM that already matches keeps its typed
            ' quantity.
            txtG_SKUUom.Text = m_ProductInfo.LowestUOM
            txtG_LuomQty.Text = ""
        End If
        ' The attribute and SKU boxes are always cleared, because their values belonged to the
        ' previously loaded item.
        txtG_ItemSize.Text = ""
        txtG_ItemColor.Text = ""
        txtG_ItemClass.Text = ""
        txtG_CountryOrigin.Text = ""

        txtG_SKUNo.Text = ""

        ' Each attribute box is enabled only when the product's matching flag equals Y, in either
        ' case under Option Compare Text. Disabled boxes stay blank, and MapBarcode sends them
        ' blank.
        EnableTextbox(txtG_ItemSize, CBool(IIf(m_ProductInfo.ItemSizeFlag = "Y", True, False)))
        EnableTextbox(txtG_ItemColor, CBool(IIf(m_ProductInfo.ItemColorFlag = "Y", True, False)))
        EnableTextbox(txtG_ItemClass, CBool(IIf(m_ProductInfo.ItemClassFlag = "Y", True, False)))
        EnableTextbox(txtG_CountryOrigin, CBool(IIf(m_ProductInfo.CountryOriginFlag = "Y", True, False)))

        ' List Barcode
        LoadBarcode()

        HideWaitCursor()

        ' Focus goes to the first field still needed, and this branch checks class, color, size,
        ' then country. Example: the lowest UOM is unchanged, quantity 12 is kept, and the size
        ' and color flags are Y, so focus lands on color. The cached-item branch above checks size
        ' first.
        If txtG_SKUUom.Text = "" Then
            SetFocusTextbox(txtG_SKUUom)
        Else
            If txtG_LuomQty.Text = "" Then
                SetFocusTextbox(txtG_LuomQty)
            Else
                If m_ProductInfo.ItemClassFlag = "Y" And txtG_ItemClass.Text = "" Then
                    SetFocusTextbox(txtG_ItemClass)
                ElseIf m_ProductInfo.ItemColorFlag = "Y" And txtG_ItemColor.Text = "" Then
                    SetFocusTextbox(txtG_ItemColor)
                ElseIf m_ProductInfo.ItemSizeFlag = "Y" And txtG_ItemSize.Text = "" Then
                    SetFocusTextbox(txtG_ItemSize)
                ElseIf m_ProductInfo.CountryOriginFlag = "Y" And txtG_CountryOrigin.Text = "" Then
                    SetFocusTextbox(txtG_CountryOrigin)
                Else
                    SetFocusTextbox(txtG_SKUNo)
                End If
            End If
        End If

    End Sub

    Private Sub btnG_Map_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnG_Map.Click
        MapBarcode()
    End Sub

    ''' <summary>
    ''' Sends one SKU-to-item mapping to rf3_wrapper_update_product_barcode and mirrors it in
    ''' ListView_B. Client, item, UOM, lowest-UOM quantity and SKU No must all be filled, while the
    ''' four attributes may be blank. Whatever the outcome, SKU No is then cleared and focused,
    ''' ready for the next scan.
    ''' </summary>
    Private Sub MapBarcode()
        Dim ReturnCode As Integer
        Dim ReturnMsg1 As String = ""
        Dim ReturnMsg2 As String = ""

        If txtG_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "Map")
            SetFocusTextbox(txtG_Client)
            Exit Sub
        End If
        If txtG_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item No must be specified!", "Map")
            SetFocusTextbox(txtG_ItemNo)
            Exit Sub
        End If
        If txtG_SKUUom.Text = "" Then
            Sound_Error()
            ErrorMsgBox("SKU UOM must be specified!", "Map")
            SetFocusTextbox(txtG_SKUUom)
            Exit Sub
        End If
        If txtG_LuomQty.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Equivalent Lowest UOM Qty must be specified!", "Map")
            SetFocusTextbox(txtG_LuomQty)
            Exit Sub
        End If
        If txtG_SKUNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("SKU No must be specified!", "Map")
            SetFocusTextbox(txtG_SKUNo)
            Exit Sub
        End If

        ' InitCommandText must run before the parameters are set by name below, because it adds
        ' them to cmd1 on first use.
        InitCommandText()
        TestConnection(cmd1)
        ShowWaitCursor()

        'write to DB
        cmd1.Parameters("@client").Value = txtG_Client.Text
        cmd1.Parameters("@barcode_no").Value = txtG_SKUNo.Text
        cmd1.Parameters("@item_no").Value = txtG_ItemNo.Text
        cmd1.Parameters("@pack_uom").Value = txtG_SKUUom.Text
        ' The quantity is passed as the raw box text; this method does no numeric check on it.
        cmd1.Parameters("@convert_qty").Value = txtG_LuomQty.Text
        cmd1.Parameters("@item_size").Value = txtG_ItemSize.Text
        cmd1.Parameters("@item_color").Value = txtG_ItemColor.Text
        cmd1.Parameters("@item_class").Value = txtG_ItemClass.Text
        cmd1.Parameters("@country_origin").Value = txtG_CountryOrigin.Text
        ' execute the stored procedure
        Try
            ' Any failure to execute, not only a timeout, is reported as code -997. It jumps past
            ' reading and closing, because rdr was never opened.
            rdr = cmd1.ExecuteReader()
        Catch ex As Exception
            ReturnMsg1 = "Timeout Error"
            ReturnMsg2 = ""
            ReturnCode = -997
            GoTo PROC_CLOSE_READER
        End Try

        Try
            ' If the procedure returns several rows, the last row's sqlmsg, sqlmsg2 and sqlstatus
            ' win. Errors while reading are ignored, leaving whatever values were read before.
            While rdr.Read()
                ReturnMsg1 = rdr.Item("sqlmsg").ToString()
                ReturnMsg2 = rdr.Item("sqlmsg2").ToString()
                ReturnCode = CInt(rdr.Item("sqlstatus"))
            End While
        Catch ex As Exception
        End Try

        Try
            rdr.Close()
        Catch myex As SqlException
            'Do Nothing
        End Try

PROC_CLOSE_READER:
        HideWaitCursor()

        ' Status 0 means success. The list row whose first column equals the SKU No, compared
        ' case-insensitively, is updated in place; otherwise a new row is appended with sub-items
        ' in B_LV_ column order. Either way the list matches the server without a reload.
        If ReturnCode = 0 Then
            'add/update in listview
            Dim RowCount As Integer
            Dim bFoundFlag As Boolean
            Dim i As Integer

            RowCount = ListView_B.Items.Count
            bFoundFlag = False
            For i = 0 To RowCount - 1
                If ListView_B.Items(i).Text = txtG_SKUNo.Text Then
                    With ListView_B.Items(i)
                        .SubItems(B_LV_SKU_UOM).Text = txtG_SKUUom.Text
                        .SubItems(B_LV_LOWEST_UOM).Text = m_ProductInfo.LowestUOM
                        .SubItems(B_LV_LUOM_QTY).Text = txtG_LuomQty.Text
                        .SubItems(B_LV_ITEM_SIZE).Text = txtG_ItemSize.Text
                        .SubItems(B_LV_ITEM_COLOR).Text = txtG_ItemColor.Text
                        .SubItems(B_LV_ITEM_CLASS).Text = txtG_ItemClass.Text
                        .SubItems(B_LV_COUNTRY_ORIGIN).Text = txtG_CountryOrigin.Text
                    End With
                    bFoundFlag = True
                    Exit For
                End If
            Next
            If bFoundFlag = False Then
                Dim lvItm As ListViewItem

                lvItm = New ListViewItem
                With lvItm
                    .Text = txtG_SKUNo.Text
                    .SubItems.Add(txtG_SKUUom.Text)
                    .SubItems.Add(m_ProductInfo.LowestUOM)
                    .SubItems.Add(txtG_LuomQty.Text)
                    .SubItems.Add(txtG_ItemSize.Text)
                    .SubItems.Add(txtG_ItemColor.Text)
                    .SubItems.Add(txtG_ItemClass.Text)
                    .SubItems.Add(txtG_CountryOrigin.Text)
                End With
                ListView_B.Items.Add(lvItm)
            End If

            Sound_OK()
        Else
            Sound_Error()
            ' A failure shows the status code followed by both procedure messages, or the -997
            ' text when execution itself failed.
            ErrorMsgBox("Error " & CStr(ReturnCode) & " : " & vbNewLine & vbNewLine & ReturnMsg1 & vbNewLine & vbNewLine & ReturnMsg2, "Map")
        End If

        txtG_SKUNo.Text = ""
        SetFocusTextbox(txtG_SKUNo)

    End Sub

    Private Sub InitCommandText()
        If cmd1.CommandText = "" Then
            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.CommandText = "rf3_wrapper_update_product_barcode"
            cmd1.Parameters.Add(New SqlParameter("@client", ""))
            cmd1.Parameters.Add(New SqlParameter("@barcode_no", ""))
            cmd1.Parameters.Add(New SqlParameter("@item_no", ""))
            cmd1.Parameters.Add(New SqlParameter("@pack_uom", ""))
            cmd1.Parameters.Add(New SqlParameter("@convert_qty", 0))
            cmd1.Parameters.Add(New SqlParameter("@remark", "RF"))
            cmd1.Parameters.Add(New SqlParameter("@maker", g_UserProfile.UserID))
            cmd1.Parameters.Add(New SqlParameter("@item_size", ""))
            cmd1.Parameters.Add(New SqlParameter("@item_color", ""))
            cmd1.Parameters.Add(New SqlParameter("@item_class", ""))
            cmd1.Parameters.Add(New SqlParameter("@country_origin", ""))
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnG_Clear.Click
        ClearAll()
    End Sub

    ''' <summary>
    ''' Clears in two stages. With an item number present, only the item fields are emptied and the
    ''' client is kept; a second clear, with the item already empty, blanks the client too.
    ''' Resetting m_ProductInfo.ItemNo forces GetItemInfo to reload even if the same item is entered
    ''' again.
    ''' </summary>
    Private Sub ClearAll()
        If txtG_ItemNo.Text = "" Then
            txtG_Client.Text = ""
        End If
        txtG_ItemNo.Text = ""
        txtG_ItemDescription.Text = ""
        txtG_SKUUom.Text = ""
        txtG_LuomQty.Text = ""
        txtG_ItemSize.Text = ""
        txtG_ItemColor.Text = ""
        txtG_ItemClass.Text = ""
        m_ProductInfo.ItemNo = ""

        ' Once the barcode list is emptied no row can be selected, so UnMap is disabled. Size,
        ' color and class return to disabled until a loaded item enables them.
        ListView_B.Items.Clear()
        btnB_UnMap.Enabled = False

        EnableTextbox(txtG_ItemSize, False)
        EnableTextbox(txtG_ItemColor, False)
        EnableTextbox(txtG_ItemClass, False)

        If txtG_Client.Text = "" Then
            SetFocusTextbox(txtG_Client)
        Else
            SetFocusTextbox(txtG_ItemNo)
        End If

    End Sub

    ''' <summary>
    ''' Sets up the two stacked lists. ListView_B gets eight columns in B_LV_ order.
    ''' ListView_BDetails, a two-column Param and Value view, gets the same size, so changing
    ''' z-order in chkB_ShowDetails swaps one list for the other in place.
    ''' </summary>
    Private Sub InitListView()

        With ListView_B
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("SKU/Barcode", -1, ""))
                .Add(LV_GridColumnHeader("UOM", 10, ""))
                .Add(LV_GridColumnHeader("Lowest UOM", 10, ""))
                .Add(LV_GridColumnHeader("LUOM Qty", -1, ""))
                .Add(LV_GridColumnHeader("Item Size", -1, ""))
                .Add(LV_GridColumnHeader("Item Color", -1, ""))
                .Add(LV_GridColumnHeader("Item Class", -1, ""))
                .Add(LV_GridColumnHeader("Country", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
            ' The main list takes the tab control's width and keeps its own height.
            .Size = New System.Drawing.Size(TabControl1.Size.Width, .Size.Height)
        End With

        With ListView_BDetails
            With .Columns
                .Add(LV_GridColumnHeader("Param", -1, ""))
                .Add(LV_GridColumnHeader("Value", -1, ""))
            End With
            .FullRowSelect = True
            .View = View.Details
            .Size = New System.Drawing.Size(ListView_B.Size.Width, ListView_B.Size.Height)
        End With

        ListView_B.BringToFront()
        ListView_BDetails.SendToBack()

    End Sub

    ''' <summary>
    ''' UnMap is enabled only for a row with a non-blank barcode that differs from the current item
    ''' number. These are the same two rules UnMapBarcode checks, so the item's own number cannot be
    ''' unmapped from the list.
    ''' </summary>
    Private Sub ListView_B_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_B.SelectedIndexChanged
        Dim lvItm As ListViewItem

        If ListView_B.SelectedIndices.Count < 1 Then Exit Sub

        lvItm = ListView_B.Items(ListView_B.SelectedIndices(0))

        If lvItm.Text <> "" And lvItm.Text <> txtG_ItemNo.Text Then
            btnB_UnMap.Enabled = True
        Else
            btnB_UnMap.Enabled = False
        End If

    End Sub

#Region "Menu Routines"

    ''' <summary>
    ''' Sets the soft menu for the target tab. On General, MenuItem1 and MenuItem2 become Clear and
    ''' Map and focus goes to the item number; other tabs blank and disable both items. A target
    ''' above TAB_LAST is refused by returning to the previous page. With InSetSelectedIndexFlag
    ''' False, as from the tab change handler, the control has already moved, so only the menus and
    ''' CurrentTabControlPage are updated.
    ''' </summary>
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, _
                         Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer
        If InTargetTabPage > TAB_LAST Then
            TabControl1.SelectedIndex = PreviousTabControlPage
            CurrentTabControlPage = PreviousTabControlPage
            Exit Function
        End If

        Select Case InTargetTabPage
            Case TAB_GENERAL
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Map")
                MenuItem1.Enabled = True
                MenuItem2.Enabled = True
                SetFocusTextbox(txtG_ItemNo)
            Case Else
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                MenuItem1.Enabled = False
                MenuItem2.Enabled = False
        End Select

        If InSetSelectedIndexFlag Then
            PreviousTabControlPage = CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If
        ' Read back from the control, so CurrentTabControlPage holds the page actually shown.
        CurrentTabControlPage = TabControl1.SelectedIndex

    End Function

    ''' <summary>
    ''' The page being left is saved as the previous page before SwitchTabPage updates the current
    ''' one.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        PreviousTabControlPage = CurrentTabControlPage
        SwitchTabPage(TabControl1.SelectedIndex, False)
    End Sub

#End Region


    ''' <summary>
    ''' Resizes the tab control when SIP is toggled, except on the WINCE platform or when YScaling
    ''' is 2.5 or more. Example: at YScaling 2 the height is 370 while SIP is enabled and 530 when
    ''' it is not. The General page scrolls only in the shorter layout.
    ''' </summary>
    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged

        If g_Platform <> "WINCE" Then
            If g_DeviceInfo.YScaling < 2.5 Then
                If SIP.Enabled Then
                    TabControl1.Height = CInt(185 * g_DeviceInfo.YScaling)
                    tpgGeneral.AutoScroll = True
                Else
                    TabControl1.Height = CInt(265 * g_DeviceInfo.YScaling)
                    tpgGeneral.AutoScroll = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' PanelA clears and PanelB maps on every tab, whereas MenuItem1 and MenuItem2 below do the
    ''' same only on the General tab.
    ''' </summary>
    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll()

    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        MapBarcode()

    End Sub


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If TabControl1.SelectedIndex = TAB_GENERAL Then
            ClearAll()
        End If

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        If TabControl1.SelectedIndex = TAB_GENERAL Then
            MapBarcode()
        End If

    End Sub

    ''' <summary>
    ''' Opens the product list popup once the client passes Process_btn_Click_ClientInfoValidation.
    ''' An empty box gives the pattern %, text already holding % or _ is used as typed, and other
    ''' text is wrapped. So ABC becomes %ABC%, while AB_1 stays AB_1.
    ''' </summary>
    Private Sub btnItemNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnG_ItemNo.Click
        Dim strParam1 As String

        If Process_btn_Click_ClientInfoValidation(txtG_Client, m_ClientInfo, Me) = False Then Exit Sub

        ' Save the name of the control clicked
        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name

        If txtG_ItemNo.Text = "" Then
            strParam1 = "%"
        Else
            ' InStr returns 0 when a character is absent, so the sum is above 0 when either
            ' wildcard appears.
            If InStr(txtG_ItemNo.Text, "%") + InStr(txtG_ItemNo.Text, "_") > 0 Then
                strParam1 = txtG_ItemNo.Text
            Else
                strParam1 = "%" & txtG_ItemNo.Text & "%"
            End If
        End If

        ' With flag all parameters on ItemNo, Client_ItemNo
        g_frmPopup.PopupProductList(Me, txtG_ItemNo, txtG_Client.Text, strParam1, "Y", "1", "N", "N")

    End Sub

    ''' <summary>
    ''' BoldOff runs on every key, but only Enter processes the client through the shared client
    ''' routine, with the item box passed along.
    ''' </summary>
    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtG_Client.KeyUp
        BoldOff(txtG_Client)
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ProcessText2(txtG_Client)
            Process_txtClient_KeyUp_Event(txtG_Client, txtG_ItemNo, m_ClientInfo, Me)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ListView_B from m_ProductInfo.BarcodeList, indices 0 to BarcodeListCount - 1; a
    ''' count of 0 leaves the list empty. Every row shows the product's single lowest UOM in its
    ''' third column, and LUOMQty is turned into text for display.
    ''' </summary>
    Private Sub LoadBarcode()
        Dim i As Integer
        Dim r As Integer
        Dim lvItm As ListViewItem

        ListView_B.Items.Clear()
        r = m_ProductInfo.BarcodeListCount
        For i = 0 To r - 1
            lvItm = New ListViewItem
            With lvItm
                .Text = m_ProductInfo.BarcodeList(i).BarcodeNo
                .SubItems.Add(m_ProductInfo.BarcodeList(i).UOM)
                .SubItems.Add(m_ProductInfo.LowestUOM)
                .SubItems.Add(m_ProductInfo.BarcodeList(i).LUOMQty.ToString)
                .SubItems.Add(m_ProductInfo.BarcodeList(i).ItemSize)
                .SubItems.Add(m_ProductInfo.BarcodeList(i).ItemColor)
                .SubItems.Add(m_ProductInfo.BarcodeList(i).ItemClass)
                .SubItems.Add(m_ProductInfo.BarcodeList(i).CountryOrigin)
            End With
            ListView_B.Items.Add(lvItm)
        Next

    End Sub


    ''' <summary>
    ''' When checked, fills the details view with one Param and Value line per column, using the
    ''' column headers as names, then brings the view to the front. Only the first selected row is
    ''' shown, because Exit For ends the loop after it, and with no selection the view is shown
    ''' empty. Details are built only when the box becomes checked; unchecking just brings
    ''' ListView_B back.
    ''' </summary>
    Private Sub chkB_ShowDetails_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkB_ShowDetails.CheckStateChanged
        Dim i As Integer
        Dim r As Integer
        Dim k As Integer
        Dim lvItm As ListViewItem

        If chkB_ShowDetails.Checked = True Then
            ListView_BDetails.Items.Clear()
            For Each i In ListView_B.SelectedIndices
                lvItm = New ListViewItem
                With lvItm
                    .Text = ListView_B.Columns(0).Text
                    .SubItems.Add(ListView_B.Items(i).Text)
                End With
                ListView_BDetails.Items.Add(lvItm)
                r = ListView_B.Items(i).SubItems.Count
                For k = 1 To r - 1
                    lvItm = New ListViewItem
                    With lvItm
                        .Text = ListView_B.Columns(k).Text
                        .SubItems.Add(ListView_B.Items(i).SubItems(k).Text)
                    End With
                    ListView_BDetails.Items.Add(lvItm)
                Next
                Exit For
            Next
            ListView_B.SendToBack()
            ListView_BDetails.BringToFront()
        Else
            ListView_BDetails.SendToBack()
            ListView_B.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' A disabled attribute box means the loaded product's flag for it is not Y, so the button only
    ''' beeps. Otherwise the name is stored for the Activated handler and the ITEM_SIZE parameter
    ''' popup opens. The color, class and country buttons below follow the same pattern.
    ''' </summary>
    Private Sub btnG_ItemSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnG_ItemSize.Click
        If txtG_ItemSize.Enabled = False Then
            Sound_Beep()
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        g_frmPopup.PopupParameter(Me, txtG_ItemSize, "ITEM_SIZE")

    End Sub

    Private Sub btnG_ItemColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnG_ItemColor.Click
        If txtG_ItemColor.Enabled = False Then
            Sound_Beep()
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        g_frmPopup.PopupParameter(Me, txtG_ItemColor, "ITEM_COLOR")

    End Sub

    Private Sub btnG_ItemClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnG_ItemClass.Click
        If txtG_ItemClass.Enabled = False Then
            Sound_Beep()
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        g_frmPopup.PopupParameter(Me, txtG_ItemClass, "ITEM_CLASS")

    End Sub

    Private Sub btnG_CountryOrigin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnG_CountryOrigin.Click

        If txtG_CountryOrigin.Enabled = False Then
            Sound_Beep()
            Exit Sub
        End If

        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name
        g_frmPopup.PopupParameter(Me, txtG_CountryOrigin, "COUNTRY_ORIGIN")

    End Sub

    ''' <summary>
    ''' The SKU No button opens the Barcode tab through SwitchTabPage rather than a popup.
    ''' </summary>
    Private Sub btnG_SKUNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnG_SKUNo.Click

        SwitchTabPage(TAB_BARCODE)

    End Sub

    ''' <summary>
    ''' Enter moves focus to the next enabled and empty attribute in the order color, class, country
    ''' of origin, ending at SKU No. The later attribute handlers continue the same order.
    ''' </summary>
    Private Sub txtG_ItemSize_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtG_ItemSize.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ProcessText2(txtG_ItemSize)
            If txtG_ItemColor.Enabled And txtG_ItemColor.Text = "" Then
                SetFocusTextbox(txtG_ItemColor)
            ElseIf txtG_ItemClass.Enabled And txtG_ItemClass.Text = "" Then
                SetFocusTextbox(txtG_ItemClass)
            ElseIf txtG_CountryOrigin.Enabled And txtG_CountryOrigin.Text = "" Then
                SetFocusTextbox(txtG_CountryOrigin)
            Else
                SetFocusTextbox(txtG_SKUNo)
            End If
        End If

    End Sub

    Private Sub txtG_ItemColor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtG_ItemColor.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ProcessText2(txtG_ItemColor)
            If txtG_ItemClass.Enabled And txtG_ItemClass.Text = "" Then
                SetFocusTextbox(txtG_ItemClass)
            ElseIf txtG_CountryOrigin.Enabled And txtG_CountryOrigin.Text = "" Then
                SetFocusTextbox(txtG_CountryOrigin)
            Else
                SetFocusTextbox(txtG_SKUNo)
            End If
        End If

    End Sub

    Private Sub txtG_ItemClass_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtG_ItemClass.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ProcessText2(txtG_ItemClass)
            If txtG_CountryOrigin.Enabled And txtG_CountryOrigin.Text = "" Then
                SetFocusTextbox(txtG_CountryOrigin)
            Else
                SetFocusTextbox(txtG_SKUNo)
            End If
        End If

    End Sub

    Private Sub txtG_CountryOrigin_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtG_CountryOrigin.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ProcessText2(txtG_CountryOrigin)
            SetFocusTextbox(txtG_SKUNo)
        End If

    End Sub

    ''' <summary>
    ''' There is no enabled check here; the UOM popup is given the client and item text as they
    ''' stand.
    ''' </summary>
    Private Sub btnG_UOM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnG_UOM.Click
        ' Save the name of the control clicked
        m_LastActiveControlName = CType(sender, Windows.Forms.Button).Name

        g_frmPopup.PopupItemUOM(Me, txtG_SKUUom, txtG_Client.Text, txtG_ItemNo.Text)

    End Sub


    Private Sub btnB_UnMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnB_UnMap.Click
        UnMapBarcode()

    End Sub

    ''' <summary>
    ''' Removes the mapping of the selected row through rf3_wrapper_delete_product_barcode. It
    ''' requires a selection, a non-blank barcode, and a barcode that differs from the item number.
    ''' A fresh local command with three parameters is built on each call, shadowing the form-level
    ''' cmd1 and rdr.
    ''' </summary>
    Private Sub UnMapBarcode()
        Dim ReturnCode As Integer
        Dim lvItm As ListViewItem

        If ListView_B.SelectedIndices.Count = 0 Then
            Sound_Error()
            ErrorMsgBox("Please select an SKU/Barcode to unmap.", "Unmap")
            Exit Sub
        End If

        lvItm = ListView_B.Items(ListView_B.SelectedIndices(0))
        If lvItm.SubItems(B_LV_SKU_NO).Text = "" Then
            Sound_Error()
            ErrorMsgBox("SKU/Barcode cannot be blank", "Unmap")
            Exit Sub
        End If

        ' The comparison is case-insensitive, so the row carrying the item's own number is refused
        ' whatever its case.
        If lvItm.Text = txtG_ItemNo.Text Then
            Sound_Error()
            ErrorMsgBox("Tke SKU " & lvItm.Text & " cannot be dissociated from Item " & txtG_ItemNo.Text & ".", "Unmap")
            Exit Sub
        End If

        Dim cmd1 As New SqlClient.SqlCommand
        Dim rdr As SqlDataReader = Nothing
        Dim ReturnMsg1 As String = ""
        Dim ReturnMsg2 As String = ""

        TestConnection(cmd1)
        ShowWaitCursor()

        'Initializing Command Type and Command Text
        cmd1.CommandType = CommandType.StoredProcedure
        cmd1.CommandText = "rf3_wrapper_delete_product_barcode"
        'Adding input parameters
        cmd1.Parameters.Add(New SqlParameter("@client", txtG_Client.Text))
        cmd1.Parameters.Add(New SqlParameter("@barcode_no", lvItm.Text))
        cmd1.Parameters.Add(New SqlParameter("@maker", g_UserProfile.UserID))

        ' execute the stored procedure
        Try
            ' SQL errors get code -996 and other failures -997, each with a message from
            ' ExceptionMessage; both skip reading and closing.
            rdr = cmd1.ExecuteReader()
        Catch ex As SqlException
            ReturnMsg1 = ExceptionMessage("SQL Exception", ex, cmd1)
            ReturnMsg2 = ""
            ReturnCode = -996
            GoTo PROC_CLOSE_READER
        Catch ex As Exception
            ReturnMsg1 = ExceptionMessage("Timeout Error", ex, cmd1)
            ReturnMsg2 = ""
            ReturnCode = -997
            GoTo PROC_CLOSE_READER
        End Try

        Try
            While rdr.Read()
                ReturnMsg1 = rdr.Item("sqlmsg").ToString()
                ReturnMsg2 = rdr.Item("sqlmsg2").ToString()
                ReturnCode = CInt(rdr.Item("sqlstatus"))
            End While
        Catch ex As Exception
        End Try

        Try
            rdr.Close()
        Catch myex As SqlException
            'Do Nothing
        End Try

PROC_CLOSE_READER:
        HideWaitCursor()

        ' On status 0, the row at the current first selected index is removed, keeping the list in
        ' step with the server without a reload.
        If ReturnCode = 0 Then
            'delete from listview
            ListView_B.Items.RemoveAt(ListView_B.SelectedIndices(0))
            Sound_OK()
        Else
            Sound_Error()
            ErrorMsgBox("Error " & CStr(ReturnCode) & " : " & vbNewLine & vbNewLine & ReturnMsg1 & vbNewLine & vbNewLine & ReturnMsg2, "Map")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Prepares the form. It sizes it, builds the menu with the two panels, and copies the device's
    ''' EscCodeEnabled setting to seven entry boxes. InitListView runs before ClearAll, so the
    ''' clearing acts on the finished lists. Client validation may fill the client box, and that
    ''' decides whether focus starts on client or item.
    ''' </summary>
    Private Sub frmMapProductBarcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'set the form size
        InitFormSize(Me)

        ' Init Main Menu 1
        InitMainMenu1(mainMenu1, PanelA, PanelB)

        txtG_Client.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtG_ItemNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtG_SKUUom.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtG_ItemSize.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtG_ItemColor.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtG_ItemClass.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtG_SKUNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        InitListView()
        ClearAll()

        ' Client Onload Processing
        Process_frm_Load_ClientValidation(txtG_Client, m_ClientInfo)

        btnB_UnMap.Enabled = False

        'set focus on first field
        If txtG_Client.Text <> "" Then
            SetFocusTextbox(txtG_ItemNo)
        Else
            SetFocusTextbox(txtG_Client)
        End If

        ' Multi language
        ' loop through all textbox controls to see whether its tag has ML text
        ML_InitCaptions(Me)
    End Sub

    ''' <summary>
    ''' Reloads only when both the boxes and the cached m_ProductInfo hold a client and an item.
    ''' Refresh then works on the cached keys, not on the box text, and LoadBarcode redraws the
    ''' list.
    ''' </summary>
    Private Sub btnB_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnB_Refresh.Click

        If (txtG_Client.Text = "" Or m_ProductInfo.Client = "") Then
            Exit Sub
        End If

        If (txtG_ItemNo.Text = "" Or m_ProductInfo.ItemNo = "") Then
            Exit Sub
        End If

        m_ProductInfo.Refresh()
        LoadBarcode()

    End Sub

    ''' <summary>
    ''' When the UOM equals the item's lowest UOM (case-insensitive), Enter fills an empty quantity
    ''' with 1, as the UOM popup does, then moves to the quantity.
    ''' </summary>
    Private Sub txtG_SKUUom_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtG_SKUUom.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ProcessText2(txtG_SKUUom)
            If txtG_SKUUom.Text = m_ProductInfo.LowestUOM And txtG_LuomQty.Text = "" Then
                txtG_LuomQty.Text = 1
            End If
            SetFocusTextbox(txtG_LuomQty)
        End If

    End Sub

    ''' <summary>
    ''' Enter jumps to the first enabled box among size, color and class, otherwise to SKU No. The
    ''' quantity is not checked here; MapBarcode rejects it when empty.
    ''' </summary>
    Private Sub txtG_LuomQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtG_LuomQty.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            If txtG_ItemSize.Enabled Then
                SetFocusTextbox(txtG_ItemSize)
            ElseIf txtG_ItemColor.Enabled Then
                SetFocusTextbox(txtG_ItemColor)
            ElseIf txtG_ItemClass.Enabled Then
                SetFocusTextbox(txtG_ItemClass)
            Else
                SetFocusTextbox(txtG_SKUNo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on a non-empty SKU No checks it against the client's item-number data identifier, as
    ''' the item box does. On success it maps at once, so each scan saves one mapping and clears the
    ''' box for the next.
    ''' </summary>
    Private Sub txtG_SKUNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtG_SKUNo.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter And txtG_SKUNo.Text <> "" Then
            ProcessText2(txtG_SKUNo)
            If DI_ProcessText(txtG_SKUNo, _
                              m_ClientInfo.DataIdentifier.DI_ItemNo, _
                              m_ClientInfo.DIEnabledFlag) = False Then
                Sound_Error()
                ErrorMsgBox("""" & txtG_SKUNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_ItemNo & """!", Me.Text)
                SetFocusTextbox(txtG_SKUNo)
                Exit Sub
            End If
            MapBarcode()
        End If

    End Sub

End Class
