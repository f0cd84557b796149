' Supports the quantity-taking tab of the stock count screen. It looks up the warehouse and
' location a pallet is counted in through a stored procedure, and clears the attribute pages
' before a new search. It remembers the line chosen in the taken listview so that the remove
' button can delete that transaction and its row, and it opens popup lookups for location, pallet,
' item, grade and UOM. The selection handler writes m_ListviewRecordNo and m_ListviewSelected, and
' the remove handler reads them. Each popup button first records its own name in
' m_LastActiveControlName. Grade drives the bonded check box, which in turn enables the custom lot
' number field.
Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary

Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

    '******************************************************************************
    ' Screen:   frmStockCount.vb
    '
    ' Modification history:
    '
    ' Date      Change
    ' 30.05.08  Grade triggers Bonded Status and enables Custom Lot No field
    '           Post processing after Grade selection calls PostProcess_Grade()
    '           Added PostProcess_Grade()
    '******************************************************************************

    Private Const TQ_LV_RECORD_NO As Integer = 28

#Region "Stock Count Move & Proc Functions Location Based"
    '******************************************************************************
    ' Return warehouse and location for passed pallet
    ' Database procedure : rf3_stkcount_get_pallet_stockcount_location
    '******************************************************************************

    Private Function RF3_STKCOUNT_GET_PALLET_STOCKCOUNT_LOCATION(ByVal InPalletNo As String, _
        ByRef OutWarehouse As String, ByRef OutLocation As String) As Integer

        ' Returns 0 or the procedure's own return code on success. It returns -996 or -997 if
        ' execution fails, and -999 or -998 if reading the results fails. The out parameters are
        ' blanked first, so any failure or an empty result leaves them as empty strings.
        Dim cmdDB As SqlCommand = New SqlCommand
        Dim drDB As SqlDataReader = Nothing
        Dim iReturn As Integer
        Dim l_ErrorMessage As String
        Dim m_ErrorCode As String

        m_ErrorCode = ""
        l_ErrorMessage = ""
        iReturn = 0
        OutWarehouse = ""
        OutLocation = ""

        ' Create Stored Procedure command object and set properties
        Call TestConnection(cmdDB)
        ' The wait cursor shown here is hidden at CatchHandler, which every path reaches,
        ' including the early jumps from the execute block.
        Call ShowWaitCursor()
        cmdDB.CommandType = CommandType.StoredProcedure
        cmdDB.CommandText = "rf3_stkcount_get_pallet_stockcount_location"

        ' Add Parameters to SPROC
        cmdDB.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        cmdDB.Parameters.Add(New SqlParameter("@stockcount_no", txtN_StockCountNo.Text))
        cmdDB.Parameters.Add(New SqlParameter("@count_type", m_CountType))
        cmdDB.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))
        ' Captures the stored procedure's integer return code; it is read only after the reader is
        ' closed.
        cmdDB.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdDB.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' Execute SPROC
        Try
            ' If execution throws, drDB stays Nothing, so the handlers below must jump past the
            ' reading block rather than fall into it.
            drDB = cmdDB.ExecuteReader()
        Catch SQLex As SqlException
            m_ErrorCode = CStr(-996)
            iReturn = CInt(m_ErrorCode)
            l_ErrorMessage = ExceptionMessage("SQL Exception", SQLex, cmdDB)
            ' Skips the result-reading Try block, whose drDB.Read() would fail on a Nothing
            ' reader.
            GoTo CatchHandler
        Catch ex As Exception
            m_ErrorCode = CStr(-997)
            iReturn = CInt(m_ErrorCode)
            l_ErrorMessage = ExceptionMessage("Timeout Error", ex)
            GoTo CatchHandler
        End Try

        ' Return results
        Try
            ' Extract return data
            Do While drDB.Read()
                ' Only the first row is used; Exit Do stops after it even if the procedure returns
                ' more rows.
                OutWarehouse = drDB.Item("warehouse").ToString
                OutLocation = drDB.Item("location").ToString
                Exit Do
            Loop
            ' The reader must be closed before the return value parameter is filled in by
            ' SqlClient, so this close comes before the return code is read.
            drDB.Close()
            ' Extract the return code from the stored procedure
            iReturn = CInt(cmdDB.Parameters("RETURN_VALUE").Value)
        Catch SQLex As SqlException
            ' -999 and -998 separate a database error from any other error raised while reading
            ' rows or converting the return code.
            m_ErrorCode = CStr(-999)
            iReturn = CInt(m_ErrorCode)
            l_ErrorMessage = ExceptionMessage("SQL Exception", SQLex, cmdDB)
        Catch ex As Exception
            m_ErrorCode = CStr(-998)
            iReturn = CInt(m_ErrorCode)
            l_ErrorMessage = ExceptionMessage("Visual Basic error", ex)
        End Try

CatchHandler:
        Call HideWaitCursor()
        Return iReturn
    End Function

#End Region


#Region "Attributes tab"
    ''' <summary>
    ''' Besides the batch, lot, date, size, colour, class and origin fields, this also blanks
    ''' txtA2_Owner. It takes no account of any keep-values check box.
    ''' </summary>
    Private Sub ClearAttr1Page()
        '******************************************************************************
        ' Clears the Attributes tab prior to a new search
        '******************************************************************************
        txtA1_BatchNo.Text = ""
        txtA1_LotNo.Text = ""
        txtA1_ExpiryDate.Text = ""
        txtA1_MfgDate.Text = ""
        txtA1_ItemSize.Text = ""
        txtA1_ItemColor.Text = ""
        txtA1_ItemClass.Text = ""
        txtA1_CountryOrigin.Text = ""
        txtA2_Owner.Text = ""
    End Sub

    Private Sub ClearAttr2Page()
        '******************************************************************************
        ' Clears the Attributes tab prior to a new search
        '******************************************************************************
        txtA2_CatchWeight.Text = ""
        txtA2_ItemHeight.Text = ""
        txtA2_ItemWidth.Text = ""
        txtA2_ItemDepth.Text = ""
        txtA2_ItemWeight.Text = ""
        txtA2_PPQPacking.Text = ""
        txtA2_PPQQty.Text = ""
        txtA2_Supplier.Text = ""
    End Sub

    ''' <summary>
    ''' The user-defined fields are kept when chkA3_KeepValues is ticked, so the same values carry
    ''' over to the next line entered.
    ''' </summary>
    Private Sub ClearAttr3Page()
        '******************************************************************************
        ' Clears the Attributes tab prior to a new search
        '******************************************************************************
        If Not chkA3_KeepValues.Checked Then
            txtA3_UDF1.Text = ""
            txtA3_UDF2.Text = ""
            txtA3_UDF3.Text = ""
            txtA3_UDF4.Text = ""
            txtA3_UDF5.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' As with page 3, the line remark survives a new search while chkA4_KeepValues is ticked.
    ''' </summary>
    Private Sub ClearAttr4Page()
        '******************************************************************************
        ' Clears the Attributes tab prior to a new search
        '******************************************************************************
        If Not chkA4_KeepValues.Checked Then
            txtA4_LineRemark.Text = ""
        End If
    End Sub

#End Region

#Region "Stock Count Move Take Quantity Tab"
    Private Sub lvwTQ_Listview_SelectedIndexChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles lvwTQ_Listview.SelectedIndexChanged
        '******************************************************************************
        ' A new line on Taken listview was selected 
        '******************************************************************************
        Dim iIndex As Integer
        Dim I_enumerator As IEnumerator

        ' Only the first selected index is used. The record number comes from subitem column
        ' TQ_LV_RECORD_NO, and the displayed line number comes from the item text. If nothing is
        ' selected, both fields keep their previous values.
        I_enumerator = Me.lvwTQ_Listview.SelectedIndices.GetEnumerator
        Do While (I_enumerator.MoveNext())
            iIndex = CInt(I_enumerator.Current)
            m_ListviewRecordNo = CLng(Me.lvwTQ_Listview.Items(iIndex).SubItems(TQ_LV_RECORD_NO).Text)
            m_ListviewSelected = CInt2((Me.lvwTQ_Listview.Items(iIndex).Text))
            Exit Do
        Loop
    End Sub


    Private Sub btnTA_Remove_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs _
    ) Handles btnTQ_Remove.Click
        '******************************************************************************
        ' Remove record from database and move focus to the next one
        '******************************************************************************
        Dim iIndex As Integer
        Dim error_no As Integer
        Dim remove_no As String
        Dim li As ListViewItem

        ' Both the record number and the line number must be positive before removal is offered;
        ' otherwise control drops to the focus logic below.
        If m_ListviewRecordNo > 0 And m_ListviewSelected > 0 Then

            If (YesNoMsgBox("Do you want to remove transaction line " & CStr(m_ListviewSelected) & "?", "Confirm", 1) = vbYes) Then
                ' A result of 0 means the transaction was removed. Any other result leaves the
                ' listview untouched and falls through to the focus logic.
                error_no = RF3_STKCOUNT_REMOVE_TRX()
                If error_no = 0 Then
                    remove_no = CStr(m_ListviewSelected)
                    ' iIndex counts positions alongside the For Each so the matching row can be
                    ' removed by index. Exit For is needed because the loop must not continue over
                    ' a collection that has just changed.
                    iIndex = -1
                    For Each li In lvwTQ_Listview.Items
                        iIndex = iIndex + 1
                        If li.Text = remove_no Then
                            lvwTQ_Listview.Items.RemoveAt(iIndex)
                            Exit For
                        End If
                    Next
                    SetFocusTextbox(txtTQ_ItemNo, False)
                    Exit Sub
                End If
            End If
        End If

        'Ignore remove and find out which textbox has no value
        If txtTQ_ItemNo.Text = "" Then
            ' Reached when nothing valid is selected, the user answers No, or removal fails. Focus
            ' goes to the first empty field in the order item, grade, UOM; if all three are filled
            ' it goes to quantity.
            SetFocusTextbox(txtTQ_ItemNo, False)
        ElseIf txtTQ_Grade.Text = "" Then
            SetFocusTextbox(txtTQ_Grade, False)
        ElseIf txtTQ_UOM.Text = "" Then
            SetFocusTextbox(txtTQ_UOM, False)
        Else
            SetFocusTextbox(txtTQ_Qty, False)
        End If

    End Sub

    Private Sub btnTA_Location_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnTQ_Location.Click

        '******************************************************************************
        ' Calls PopupSearch to display a popup list 
        ' Checks authority of the location selected with user warehouse in PopupSearch
        '******************************************************************************
        m_LastActiveControlName = CType(sender, Button).Name
        ' The location popup fills txtTQ_Location from the client and stock count number on this
        ' form.
        g_frmPopup.PopupStockCountLocations(Me, Me.txtTQ_Location, txtN_Client.Text, txtN_StockCountNo.Text)
    End Sub

    Private Sub btnTA_Pallet_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs _
    ) Handles btnTQ_Pallet.Click
        '******************************************************************************
        ' Calls PopupSearch to display a popup list of pallets in the stock count location
        '******************************************************************************
        m_LastActiveControlName = CType(sender, Button).Name
        ' The pallet list is limited to the user's warehouse and to the location held in
        ' m_StockCountLocation, so that location should be set before the button is used.
        g_frmPopup.PopupStockCountPallets(Me, Me.cboTQ_PalletNo, txtN_Client.Text, txtN_StockCountNo.Text, g_UserProfile.Warehouse, m_StockCountLocation.Location)

    End Sub

    Private Sub btnTA_ItemNo_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnTQ_ItemNo.Click
        '******************************************************************************
        ' Calls PopupSearch to display a popup list of products
        '******************************************************************************

        Dim strOut As String

        m_LastActiveControlName = CType(sender, Button).Name
        If txtTQ_ItemNo.Text <> "" Then
            ' Text that already contains a SQL LIKE wildcard (% or _) is passed unchanged;
            ' otherwise it is wrapped for a contains match. For example, "ABC" becomes "%ABC%",
            ' "AB_1" stays as typed, and an empty box becomes "%".
            If InStr(txtTQ_ItemNo.Text, "%") + InStr(txtTQ_ItemNo.Text, "_") > 0 Then
                strOut = txtTQ_ItemNo.Text
            Else
                strOut = "%" & txtTQ_ItemNo.Text & "%"
            End If
        Else
            strOut = "%"
        End If
        g_frmPopup.PopupProductList(Me, txtTQ_ItemNo, txtN_Client.Text, strOut, "Y", "1", "N", "N")

    End Sub

    Private Sub btnTA_Grade_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnTQ_Grade.Click
        '******************************************************************************
        ' Calls PopupSearch to display a popup list of client grades
        '******************************************************************************
        m_LastActiveControlName = CType(sender, Button).Name
        ' The grade list comes from m_ClientInfo rather than a client code typed on the form.
        g_frmPopup.PopupClientGrades(Me, txtTQ_Grade, m_ClientInfo)
    End Sub

#End Region

#Region "Text Changed Handler"

    Private Sub chkTQ_BondedStatus_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTQ_BondedStatus.CheckStateChanged

        ' The custom lot number can only be typed while the line is marked bonded.
        EnableTextbox(txtA1_CustomLotNo, chkTQ_BondedStatus.Checked)
    End Sub

    Private Sub PostProcess_Grade()
        '*******************************************************************
        ' Post valid Grade screen processing
        '*******************************************************************

        If Mid(txtTQ_Grade.Text, 1, 1) = "B" Then
            ' The first letter of the grade sets the bonded flag. For example, "B2" ticks the box,
            ' while "A1" or an empty grade (Mid returns "") clears it.
            chkTQ_BondedStatus.Checked = True
        Else
            chkTQ_BondedStatus.Checked = False
        End If

        ' Setting Checked raises CheckStateChanged only when the state actually changes, so the
        ' explicit call keeps the custom lot field in step even when the box already had the right
        ' value.
        EnableTextbox(txtA1_CustomLotNo, chkTQ_BondedStatus.Checked)

        ' An empty grade keeps focus on the grade box. A filled one is stored in Grade, and focus
        ' moves to UOM if that is empty, otherwise to quantity.
        If txtTQ_Grade.Text = "" Then
            SetFocusTextbox(txtTQ_Grade, False)
        Else
            Grade = txtTQ_Grade.Text
            If txtTQ_UOM.Text = "" Then
                SetFocusTextbox(txtTQ_UOM, False)
            Else
                SetFocusTextbox(txtTQ_Qty, False)
            End If
        End If

    End Sub

    Private Sub btnTA_UOM_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs _
    ) Handles btnTQ_UOM.Click
        '******************************************************************************
        ' Calls PopupSearch to display a popup list
        '******************************************************************************
        m_LastActiveControlName = CType(sender, Button).Name
        ' The UOM list depends on txtTQ_ItemNo, so the item number should be entered before this
        ' popup is used.
        g_frmPopup.PopupItemUOM(Me, Me.txtTQ_UOM, txtN_Client.Text, Me.txtTQ_ItemNo.Text)

    End Sub

    Private Sub txtA1_ExpiryDate_DateConversionError(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtA1_ExpiryDate.DateConversionError
        ' When the date text can't be converted, focus returns to the box with the caret placed
        ' after the existing text so the user can correct it.
        txtA1_ExpiryDate.Focus()
        txtA1_ExpiryDate.SelectionStart = txtA1_ExpiryDate.TextLength
    End Sub

    Private Sub txtA1_MfgDate_DateConversionError(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtA1_MfgDate.DateConversionError
        txtA1_MfgDate.Focus()
        txtA1_MfgDate.SelectionStart = txtA1_MfgDate.TextLength
    End Sub

#End Region

End Class
