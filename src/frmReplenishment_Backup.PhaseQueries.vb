' Runs the handheld replenishment workflow for this form. TQ_GetItemRecord copies the first
' outstanding row of the private detail list view into m_PickLine and the detail and attribute
' text boxes, then shows or hides each attribute page's acknowledge checkbox. Three wrappers call
' the replenishment stored procedures in order: assign tasks, move source stock to a mobile
' location, then move it from the mobile location to the pick face. Each wrapper sends the header
' client and logged-in operator, and returns the procedure's RETURN value with its status and
' message. SqlException maps to -999 and any other exception to -998. A menu handler refreshes or
' backs out according to the selected tab.
Imports System.Data.SqlClient
Imports WMS_RF3.modFunctions
Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modSQL2K


Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Returns -1 when no client is entered, -6 when the list view has no rows, and 0 once the
    ''' first row is loaded. Callers can tell which check stopped it from the negative code.
    ''' </summary>
    Private Function TQ_GetItemRecord() As Integer

        Dim Indx As Integer
        Dim FirstLine As Boolean
        Dim UOM As String

        If txtH_Client.Text = "" Then
            Call Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            ' The tab being left is saved before jumping to tab 0. This lets
            ' SwitchTabPage(m_PreviousTabControlPage, ...) in MenuItem2_Click return the operator
            ' to it later.
            m_PreviousTabControlPage = m_CurrentTabControlPage
            SwitchTabPage(0, True)
            SetFocusTextbox(txtH_Client, False)
            Return -1
        End If

        ShowWaitCursor()

        Call HideWaitCursor()

        ' This empty check comes before any page is cleared, so on -6 the attribute pages and
        ' m_PickLine keep their earlier contents. Only the message wording depends on the
        ' pick-by-SO option.
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            If rbH_PickBySO.Checked Then
                Call Sound_Error()
                ErrorMsgBox("There are no outstanding items in the Sales Order!", Me.Text)
            Else
                Call Sound_Error()
                ErrorMsgBox("There are no outstanding items in the Picking Work Order!", Me.Text)
            End If
            Return -6
        End If

        ' All four attribute pages and the pick-line record are reset before loading. This stops a
        ' row with blank columns from inheriting values from the previous item.
        ClearAttr1Page()
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()
        m_PickLine.Clear()

        ' Only the first character of SerialNoFlag is tested against Y, T and R. The empty check
        ' is needed because InStr with an empty search string returns 1, which would count as a
        ' match. For example, "T..." shows the item number, while "" or "N" shows "-".
        If Mid(m_ProductInfo.SerialNoFlag, 1, 1) <> "" AndAlso InStr("YTR", Mid(m_ProductInfo.SerialNoFlag, 1, 1)) > 0 Then
            lblTS_ItemNo.Text = m_ProductInfo.ItemNo
        Else
            lblTS_ItemNo.Text = "-"
        End If

        FirstLine = False
        ' The first row is loaded, after which Exit For stops the loop.
        For Indx = 0 To m_lvwD_ListviewPrivate.Items.Count - 1
            If Not FirstLine Then
                With m_PickLine
                    ' Sub-item positions are fixed column indexes of the list view, some literal
                    ' and some named constants. Reordering the list view's columns would load the
                    ' wrong fields here.
                    .ItemNo = m_lvwD_ListviewPrivate.Items(Indx).SubItems(1).Text
                    .ItemDescription = m_lvwD_ListviewPrivate.Items(Indx).SubItems(13).Text
                    ' Val reads the leading number in the text and yields 0 for non-numeric text,
                    ' so a blank column gives a zero task or quantity instead of an error.
                    .TaskActivityNo = Val(m_lvwD_ListviewPrivate.Items(Indx).SubItems(32).Text)
                    .TaskNo = Val(m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_TASK_NO).Text)
                    .ActivityNo = Val(m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_ACTIVITY_NO).Text)
                    ' The task/activity number of the loaded line is remembered in
                    ' m_Previous_TaskActivityNo.
                    m_Previous_TaskActivityNo = .TaskActivityNo
                    .PalletNoFrom = m_lvwD_ListviewPrivate.Items(Indx).SubItems(10).Text
                    .ZoneFrom = m_lvwD_ListviewPrivate.Items(Indx).SubItems(11).Text
                    .LocationFrom = m_lvwD_ListviewPrivate.Items(Indx).SubItems(12).Text
                    .QtyReq = Val(m_lvwD_ListviewPrivate.Items(Indx).SubItems(2).Text)
                    .QtyPicked = Val(m_lvwD_ListviewPrivate.Items(Indx).SubItems(3).Text)
                    ' The balance is derived rather than read from the list. For example, 10
                    ' required and 4 picked gives a balance of 6.
                    .QtyBal = .QtyReq - .QtyPicked
                    .UOM = m_lvwD_ListviewPrivate.Items(Indx).SubItems(5).Text
                    .PalletNoTo = m_lvwD_ListviewPrivate.Items(Indx).SubItems(16).Text
                    .DespatchStation = m_lvwD_ListviewPrivate.Items(Indx).SubItems(15).Text
                    .Grade = m_lvwD_ListviewPrivate.Items(Indx).SubItems(6).Text
                    .LotNo = m_lvwD_ListviewPrivate.Items(Indx).SubItems(7).Text
                    .BatchNo = m_lvwD_ListviewPrivate.Items(Indx).SubItems(8).Text
                    .CustomLotNo = m_lvwD_ListviewPrivate.Items(Indx).SubItems(9).Text
                    .RecNum = Val(m_lvwD_ListviewPrivate.Items(Indx).SubItems(14).Text)
                    .ItemSize = m_lvwD_ListviewPrivate.Items(Indx).SubItems(17).Text
                    .ItemColor = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_ITEM_COLOR).Text
                    .ItemClass = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_ITEM_CLASS).Text
                    .Supplier = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_SUPPLIER).Text
                    .Owner = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_OWNER).Text
                    .CountryOrigin = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_COUNTRY_ORIGIN).Text
                    .PPQPacking = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_PPQ_PACKING).Text
                    .PPQQty = Val(m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_PPQ_QTY).Text)
                    .UDF1 = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_UDF1).Text
                    .UDF2 = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_UDF2).Text
                    .UDF3 = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_UDF3).Text
                    .UDF4 = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_UDF4).Text
                    .UDF5 = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_UDF5).Text
                    .Remark = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_REMARK).Text
                    ' Expiry and manufacturing dates pass through DBDate before being stored and
                    ' put into the date controls.
                    .ExpiryDate = DBDate(m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_EXPIRY_DATE).Text)
                    .MfgDate = DBDate(m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_MFG_DATE).Text)
                    .SONo = m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_SO_NO).Text
                    .SOLineNo = Val(m_lvwD_ListviewPrivate.Items(Indx).SubItems(D_LV_WO_SO_LINE_NO).Text)

                    txtD_PalletNo.Text = .PalletNoFrom
                    txtD_Zone.Text = .ZoneFrom
                    txtD_Location.Text = .LocationFrom
                    txtD_ItemNo.Text = .ItemNo
                    txtD_QtyReq.Text = .QtyReq
                    txtD_QtyPicked.Text = .QtyPicked
                    txtD_QtyBal.Text = .QtyBal
                    lblD_UOM.Text = .UOM
                    txtA1_LotNo.Text = .LotNo
                    txtA1_BatchNo.Text = .BatchNo
                    txtA1_ExpiryDate.DateValue = .ExpiryDate
                    txtA1_MfgDate.DateValue = .MfgDate
                    txtA1_ItemClass.Text = .ItemClass
                    txtA1_ItemColor.Text = .ItemColor
                    txtA1_ItemSize.Text = .ItemSize
                    txtA1_CountryOrigin.Text = .CountryOrigin
                    txtA2_Owner.Text = .Owner
                    txtA1_CustomLotNo.Text = .CustomLotNo
                    txtA3_UDF1.Text = .UDF1
                    txtA3_UDF2.Text = .UDF2
                    txtA3_UDF3.Text = .UDF3
                    txtA3_UDF4.Text = .UDF4
                    txtA3_UDF5.Text = .UDF5
                    txtA4_LineRemark.Text = .Remark

                    ' The destination pallet is filled only when the box is empty, so a pallet
                    ' number the operator already typed or chose is kept.
                    If cboTQ_PackPalletNo.Text = "" Then
                        cboTQ_PackPalletNo.Text = .PalletNoTo
                    End If
                End With
                Exit For

            Else
                ' Was first line processed?
                FirstLine = True
            End If
        Next

        ' Acknowledge checkbox 1 appears when any of the batch, lot, date, size, colour, class or
        ' origin flags on the product is "Y". Otherwise it is hidden.
        If m_ProductInfo.BatchNoFlag = "Y" Or m_ProductInfo.LotNoFlag = "Y" Or _
            m_ProductInfo.ExpiryDateFlag = "Y" Or m_ProductInfo.MfgDateFlag = "Y" Or _
            m_ProductInfo.ItemSizeFlag = "Y" Or m_ProductInfo.ItemColorFlag = "Y" Or _
            m_ProductInfo.ItemClassFlag = "Y" Or m_ProductInfo.CountryOriginFlag = "Y" Then
            ShowAcknowledgeCheckbox(chkA1_Acknowledge)
        Else
            chkA1_Acknowledge.Visible = False
        End If
        ' Checkbox 2 depends on the catch-weight, dimensions, non-standard-pack, supplier and
        ' owner flags in the same way.
        If m_ProductInfo.CatchWeightFlag = "Y" Or m_ProductInfo.DimensionsFlag = "Y" Or _
            m_ProductInfo.NonStandardPackFlag = "Y" Or m_ProductInfo.SupplierFlag = "Y" Or _
            m_ProductInfo.OwnerFlag = "Y" Then
            ShowAcknowledgeCheckbox(chkA2_Acknowledge)
        Else
            chkA2_Acknowledge.Visible = False
        End If
        ' Unlike the first two checks, pages 3 and 4 are judged from the text boxes filled above
        ' rather than from product flags. This check must therefore stay after the row is loaded.
        If txtA3_UDF1.Text <> "" Or txtA3_UDF2.Text <> "" Or txtA3_UDF3.Text <> "" Or _
            txtA3_UDF4.Text <> "" Or txtA3_UDF5.Text <> "" Then
            ShowAcknowledgeCheckbox(chkA3_Acknowledge)
        Else
            chkA3_Acknowledge.Visible = False
        End If
        If txtA4_LineRemark.Text <> "" Then
            ShowAcknowledgeCheckbox(chkA4_Acknowledge)
        Else
            chkA4_Acknowledge.Visible = False
        End If
        Return 0

    End Function

    ''' <summary>
    ''' Returns the procedure's RETURN value and fills m_ReplenishmentTasksAssigned with one
    ''' clsStockMovements per returned row. OutSQLStatus and OutSQLMsg receive the procedure's
    ''' output values, or "-999"/"-998" and an exception message when a call fails.
    ''' </summary>
    Private Function RF3_REPLENISH_ASSIGN_TASKS_PHASE1(ByRef OutSQLStatus As String, ByRef OutSQLMsg As String) As Integer

        Dim iRetValue As Integer
        Dim cmd As New SqlCommand
        Dim cmdReader As SqlDataReader = Nothing
        Dim strPassword As String
        Dim tempStockMovement As clsStockMovements


        ' Connect to SQL Server.
        TestConnection(cmd)

        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_replenish_assign_tasks_phase1"
        cmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        ' The output parameters are sized at 50 and 255 characters. Longer values from the
        ' procedure would not fit these parameter sizes.
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        ' The work order number comes from form state m_WONo, not from a parameter of this method.
        cmd.Parameters.Add(New SqlParameter("@wo_no", m_WONo))
        ' A parameter with ReturnValue direction captures the integer from the procedure's RETURN
        ' statement, which becomes this method's result.
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' The list is emptied before execution, so after an exception it holds only the rows read
        ' before the failure.
        m_ReplenishmentTasksAssigned.Clear()
        Try
            cmdReader = cmd.ExecuteReader()
            While cmdReader.Read()
                tempStockMovement = New clsStockMovements
                clsStockMovements.LoadFields(tempStockMovement, cmdReader)
                m_ReplenishmentTasksAssigned.Add(tempStockMovement)
            End While
            ' Output parameters and the return value of a stored procedure are filled only once
            ' its data reader is closed. This Close must therefore come before they are read.
            cmdReader.Close()

            OutSQLStatus = cmd.Parameters("@sqlstatus").Value.ToString()
            OutSQLMsg = cmd.Parameters("@sqlmsg").Value.ToString()
            iRetValue = CType(cmd.Parameters("RETURN_VALUE").Value, Integer)
        Catch SQLexcep As SqlException
            ' On failure the status string and the return value carry the same code. Callers can
            ' check either one.
            OutSQLStatus = CStr(-999)
            OutSQLMsg = ExceptionMessage("SQL Server error", SQLexcep)
            iRetValue = -999
        Catch Excep As Exception
            OutSQLStatus = CStr(-998)
            OutSQLMsg = ExceptionMessage("Visual Basic error", Excep)
            iRetValue = -998
        Finally
            ' The reader is left open only when an exception interrupted reading. Closing it here
            ' frees the command's connection for later calls.
            If cmdReader IsNot Nothing AndAlso Not cmdReader.IsClosed Then
                cmdReader.Close()
            End If
        End Try

        Call HideWaitCursor()

        Return iRetValue

    End Function

    ''' <summary>
    ''' Phase 2 sends a single stock movement row id and the mobile location it should go to. The
    ''' procedure returns no rows, so only the status, message and return value come back.
    ''' </summary>
    Private Function RF3_REPLENISH_SOURCE_TO_MOBILE_PHASE2(ByVal InSMRRowID As Integer, ByVal InMobileLocation As String, _
        ByRef OutSQLStatus As String, ByRef OutSQLMsg As String) As Integer

        Dim iRetValue As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        Dim Password As String

        ' Connect to SQL Server.
        Call TestConnection(cmd)

        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_replenish_source_to_mobile_phase2"
        cmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@smr_row_id", InSMRRowID))
        cmd.Parameters.Add(New SqlParameter("@mobile_location", InMobileLocation))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try
            ' ExecuteNonQuery is used because no result set is read. The output and return values
            ' are available as soon as it completes.
            cmd.ExecuteNonQuery()
            OutSQLStatus = cmd.Parameters("@sqlstatus").Value.ToString()
            OutSQLMsg = cmd.Parameters("@sqlmsg").Value.ToString()
            iRetValue = CType(cmd.Parameters("RETURN_VALUE").Value, Integer)
        Catch SQLexcep As SqlException
            OutSQLStatus = CStr(-999)
            OutSQLMsg = ExceptionMessage("SQL Server error", SQLexcep)
            iRetValue = -999
        Catch Excep As Exception
            OutSQLStatus = CStr(-998)
            OutSQLMsg = ExceptionMessage("Visual Basic error", Excep)
            iRetValue = -998
        End Try

        Call HideWaitCursor()

        Return iRetValue

    End Function

    ''' <summary>
    ''' Phase 3 repeats the phase 2 call pattern with the same row id and mobile location, plus the
    ''' actual quantity moved to the pick face, passed as a Decimal.
    ''' </summary>
    Private Function RF3_REPLENISH_MOBILE_TO_PICKFACE_PHASE3(ByVal InSMRRowID As Integer, ByVal InMobileLocation As String, _
        ByVal InActualQty As Decimal, ByRef OutSQLStatus As String, ByRef OutSQLMsg As String) As Integer

        Dim iRetValue As Integer
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader = Nothing
        Dim Password As String

        ' Connect to SQL Server.
        Call TestConnection(cmd)

        ShowWaitCursor()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_replenish_mobile_to_pickface_phase3"
        cmd.Parameters.Add(New SqlParameter("@client", txtH_Client.Text))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@smr_row_id", InSMRRowID))
        cmd.Parameters.Add(New SqlParameter("@mobile_location", InMobileLocation))
        cmd.Parameters.Add(New SqlParameter("@actual_qty", InActualQty))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try
            cmd.ExecuteNonQuery()
            OutSQLStatus = cmd.Parameters("@sqlstatus").Value.ToString()
            OutSQLMsg = cmd.Parameters("@sqlmsg").Value.ToString()
            iRetValue = CType(cmd.Parameters("RETURN_VALUE").Value, Integer)
        Catch SQLexcep As SqlException
            OutSQLStatus = CStr(-999)
            OutSQLMsg = ExceptionMessage("SQL Server error", SQLexcep)
            iRetValue = -999
        Catch Excep As Exception
            OutSQLStatus = CStr(-998)
            OutSQLMsg = ExceptionMessage("Visual Basic error", Excep)
            iRetValue = -998
        End Try

        Call HideWaitCursor()

        Return iRetValue

    End Function


    ''' <summary>
    ''' Tab 0 reloads the header record and tab 1 refreshes the detail page. Tabs 3 to 13 and 15 to
    ''' 17 return to the page saved in m_PreviousTabControlPage. Any other tab, including 2 and 14,
    ''' ignores the menu item.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                GetRecord()
            Case 1
                RefreshDetailPage()
            Case 3 To 13, 15 To 17
                SwitchTabPage(m_PreviousTabControlPage, True)
        End Select
    End Sub


End Class
