' Records a work-order pick quantity through a stored procedure and finds the next unfinished pick
' line in the form's private detail listview. RF3_PICK_PICK_WO_QTY builds its parameters from the
' header fields, the current pick line and the quantity screen fields. It runs the procedure,
' reads back the status, message and return value, and sounds an error and shows a message box
' when the result is negative. The two search functions refresh the detail page first if it is
' marked dirty, then scan the listview rows in order. The first matching row that still has
' quantity outstanding is loaded with GetPickLineByPointer and its index is returned, and negative
' results tell the caller why nothing was found.
Imports System.Net.Dns
Imports WMS_RF3_ClassLibrary.clsProductClassActions
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO
Imports WMS_RF3.modSQLWorkaround
Imports WMS_RF3_ClassLibrary.clsPickLineAddHocActions

Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm


    ' Required class to allow form functions access product

#Region "Pick by RF"

    ''' <summary>
    ''' Returns the procedure's return value, or a negative code set here. A failure while adding
    ''' parameters gives -999 or -998, shows the frmError dialog and returns at once, skipping the
    ''' sound and message box. A failure while executing gives -996 for a SQL exception or -997 for
    ''' any other exception. A failure while reading the outputs gives -999 or -998.
    ''' </summary>
    Private Function RF3_PICK_PICK_WO_QTY() As Integer

        Dim command As New SqlClient.SqlCommand
        Dim myReader As SqlClient.SqlDataReader = Nothing
        Dim ReturnStatus As Integer
        Dim SQLStatus As String
        Dim ErrorMessage As String

        Call TestConnection(command)

        ShowWaitCursor()

        ' Setup command object and parameters
        Try
            With command
                .CommandType = CommandType.StoredProcedure
                .CommandText = "rf3_pick_pick_wo_qty"
                .Parameters.Add(New SqlClient.SqlParameter("@client", txtH_Client.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))

                '   Return status and message
                .Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
                .Parameters("@sqlstatus").Direction = ParameterDirection.InputOutput
                ' @sqlstatus goes in as 1 when the client's debug flag is set and 0 otherwise, and
                ' comes back as the status text shown in the error message.
                .Parameters("@sqlstatus").Value = IIf(m_ClientInfo.DebugEnabledFlag = True, 1, 0)

                .Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
                .Parameters("@sqlmsg").Direction = ParameterDirection.Output

                '   Set command parameters
                .Parameters.Add(New SqlClient.SqlParameter("@wo_no", txtH_WONo.Text))

                .Parameters.Add(New SqlClient.SqlParameter("@task_no", m_PickLine.TaskNo))

                .Parameters.Add(New SqlClient.SqlParameter("@activity_no", m_PickLine.ActivityNo))

                .Parameters.Add(New SqlClient.SqlParameter("@pallet_no_to", cboTQ_PackPalletNo.Text))

                .Parameters.Add(New SqlClient.SqlParameter("@despatch_station", m_PickLine.DespatchStation))

                .Parameters.Add(New SqlClient.SqlParameter("@pallet_no_from", txtTQ_PalletNo.Text))

                .Parameters.Add(New SqlClient.SqlParameter("@location_from", m_Location))

                .Parameters.Add(New SqlClient.SqlParameter("@item_no", txtTQ_ItemNo.Text))

                ' The quantity and unit of measure are sent exactly as typed in the text boxes, as
                ' strings.
                .Parameters.Add(New SqlClient.SqlParameter("@pick_qty", txtTQ_Qty.Text))

                .Parameters.Add(New SqlClient.SqlParameter("@pick_uom", txtTQ_UOM.Text))

                .Parameters.Add(New SqlClient.SqlParameter("@grade", txtTQ_Grade.Text))

                .Parameters.Add(New SqlClient.SqlParameter("@lot_no", txtA1_LotNo.Text))

                .Parameters.Add(New SqlClient.SqlParameter("@batch_no", txtA1_BatchNo.Text))

                .Parameters.Add(New SqlClient.SqlParameter("@custom_lot_no", txtA1_CustomLotNo.Text))


                .Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
                .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            End With

        Catch sqlEx As SqlClient.SqlException
            HideWaitCursor()
            Dim frmE As New frmError
            frmE.txtErrorMsg.Text = ErrorSPAssignmentErrorMsg(command, sqlEx.Message, If(sqlEx.InnerException Is Nothing, "", sqlEx.InnerException.Message))
            frmE.ShowDialog()
            SQLStatus = CStr(-999)
            ReturnStatus = -999
            ErrorMessage = sqlEx.Message & "(" & If(sqlEx.InnerException Is Nothing, "", sqlEx.InnerException.Message) & ")"
            Return ReturnStatus
        Catch ex As Exception
            HideWaitCursor()
            Dim frmE As New frmError
            frmE.txtErrorMsg.Text = ErrorSPAssignmentErrorMsg(command, ex.Message, If(ex.InnerException Is Nothing, "", ex.InnerException.Message))
            frmE.ShowDialog()
            SQLStatus = CStr(-998)
            ReturnStatus = -998
            ErrorMessage = command.CommandText & " stored procedure parameter assignment error."
            Return ReturnStatus
        End Try

        '   Execute command
        Try

            myReader = command.ExecuteReader()

        Catch sqlEx As SqlClient.SqlException
            SQLStatus = CStr(-996)
            ReturnStatus = CInt(SQLStatus)
            ErrorMessage = ExceptionMessage("SQL Exception", sqlEx, command)

            ' Jumping to ShowResult skips reading the output parameters, so the -996 or -997 code
            ' and the exception text are what get reported.
            GoTo ShowResult

        Catch ex As Exception
            SQLStatus = CStr(-997)
            ReturnStatus = CInt(SQLStatus)
            ErrorMessage = ExceptionMessage("Timeout Error", ex)

            GoTo ShowResult
        End Try

        Try
            '   Get return values
            Call myReader.Read()

            ' Output and return-value parameters are filled only after the reader is closed, so
            ' this Close must come before the three reads below.
            myReader.Close()

            SQLStatus = command.Parameters("@sqlstatus").Value.ToString
            ErrorMessage = command.Parameters("@sqlmsg").Value.ToString
            ReturnStatus = CInt(command.Parameters("RETURN_VALUE").Value)

        Catch sqlEx As SqlClient.SqlException
            SQLStatus = CStr(-999)
            ReturnStatus = -999
            ErrorMessage = ExceptionMessage("SQL Exception", sqlEx, command)
        Catch ex As Exception
            SQLStatus = CStr(-998)
            ReturnStatus = -998
            ErrorMessage = ExceptionMessage("Visual Basic error", ex)
        Finally
            ' This covers the case where Read throws before the explicit Close, so the reader is
            ' not left open on the command's connection.
            If myReader IsNot Nothing AndAlso Not myReader.IsClosed Then
                myReader.Close()
            End If
        End Try

ShowResult:
        HideWaitCursor()

        ' Both branches return the same value, so callers must test the sign. For example, a
        ' procedure return of -1 plays the error sound and shows "Error : " followed by the
        ' returned @sqlstatus text and then @sqlmsg.
        If ReturnStatus < 0 Then
            Call Sound_Error()
            ErrorMsgBox("Error : " & SQLStatus.ToString & vbCrLf & vbCrLf & ErrorMessage, Me.Text)
            RF3_PICK_PICK_WO_QTY = ReturnStatus
        Else
            RF3_PICK_PICK_WO_QTY = ReturnStatus
        End If

    End Function


#End Region

#Region "Screen1 Pallet : Location (scn1)"

    '
    '   FUNCTION:       GetPickLineByItem
    '
    '   DESCRIPTION:    Looks for the first pick line of the item which is not yet
    '                   fully picked and selects it.
    '
    Private Function GetPickLineByItem(ByVal InItemNo As String) As Integer
        ' Returns -1 when the listview has no rows and -2 when no row for the item has quantity
        ' left. Otherwise it returns the zero-based row index after loading that row as the
        ' current pick line.
        Dim Counter As Integer
        Dim PickQty As Double
        Dim PickedQty As Double
        Dim LineItemNo As String
        Dim PickIdx As Integer

        ' The detail listview is rebuilt first so the scan sees current picked quantities rather
        ' than stale ones.
        If m_tabDetail_Dirty Then
            Call RefreshDetailPage()
        End If

        ' If the listview has no pick lines then don't bother looking for one.
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            Return -1
        End If

        PickIdx = -1

        ' Rows are scanned top to bottom and the first qualifying row wins. For example, with item
        ' A rows at 10 ordered/10 picked and 5 ordered/2 picked, row 0 has nothing left and row 1
        ' is chosen.
        For Counter = 0 To (m_lvwD_ListviewPrivate.Items.Count - 1)
            LineItemNo = m_lvwD_ListviewPrivate.Items(Counter).SubItems(1).Text
            If LineItemNo <> InItemNo Then
                GoTo NextPick
            End If
            ' Column 2 holds the ordered quantity and column 3 the picked quantity. An over-picked
            ' row gives a negative remainder and is skipped like a complete one.
            PickQty = CDbl2(m_lvwD_ListviewPrivate.Items(Counter).SubItems(2).Text)
            PickedQty = CDbl2(m_lvwD_ListviewPrivate.Items(Counter).SubItems(3).Text)
            If PickQty - PickedQty > 0 Then
                ' Pick line is not yet satisfied 
                PickIdx = Counter
                Exit For
            End If
NextPick:
        Next

        ' Did we find a pick line??
        If PickIdx < 0 Then
            ' This also covers an item that does not appear on any row at all.
            Return -2
        Else
            Call GetPickLineByPointer(PickIdx)
            Return PickIdx
        End If

    End Function

    '
    '   FUNCTION:       GetPickLineByItem2
    '
    Private Function GetPickLineByItem2() As Integer
        ' Works like GetPickLineByItem, but the item comes from m_ProductInfo and rows are also
        ' filtered by SKU size, colour and class. It adds -3 to the possible results.
        Dim Counter As Integer
        Dim ItemNo As String
        Dim PickIdx As Integer
        Dim PickQty As Double
        Dim PickedQty As Double
        Dim LineItemNo As String
        Dim LineItemClass As String, LineItemColor As String, LineItemSize As String

        If m_tabDetail_Dirty Then
            Call RefreshDetailPage()
        End If

        ' If the listview has no pick lines then don't bother looking for one.
        If m_lvwD_ListviewPrivate.Items.Count = 0 Then
            Return -1
        End If

        PickIdx = -1
        ItemNo = m_ProductInfo.ItemNo

        For Counter = 0 To (m_lvwD_ListviewPrivate.Items.Count - 1)
            LineItemNo = m_lvwD_ListviewPrivate.Items(Counter).SubItems(1).Text
            If LineItemNo <> m_ProductInfo.ItemNo Then
                GoTo NextPick
            End If

            ' Dimension filters apply only when a SKU record exists, the product's flag is "Y" and
            ' the SKU value is not blank. A blank SKU dimension therefore matches a row with any
            ' value in columns 17 to 19.
            If m_SkuInfo.RecordExists = True Then
                ' Take into account the Item dimensions
                If m_ProductInfo.ItemSizeFlag = "Y" And m_SkuInfo.ItemSize <> "" Then
                    ' Product has Size flag and Item SKU has Size, consider size on the pick line
                    LineItemSize = m_lvwD_ListviewPrivate.Items(Counter).SubItems(17).Text
                    If LineItemSize <> m_SkuInfo.ItemSize Then
                        GoTo NextPick
                    End If
                End If

                If m_ProductInfo.ItemColorFlag = "Y" And m_SkuInfo.ItemColor <> "" Then
                    ' Product has Colour flag and Item SKU has Colour, consider colour on the pick line
                    LineItemColor = m_lvwD_ListviewPrivate.Items(Counter).SubItems(18).Text
                    If LineItemColor <> m_SkuInfo.ItemColor Then
                        GoTo NextPick
                    End If
                End If

                If m_ProductInfo.ItemClassFlag = "Y" And m_SkuInfo.ItemClass <> "" Then
                    ' Product has Class flag and Item SKU has Class, consider Class on the pick line
                    LineItemClass = m_lvwD_ListviewPrivate.Items(Counter).SubItems(19).Text
                    If LineItemClass <> m_SkuInfo.ItemClass Then
                        GoTo NextPick
                    End If
                End If
            End If

            PickQty = CDbl2(m_lvwD_ListviewPrivate.Items(Counter).SubItems(2).Text)
            PickedQty = CDbl2(m_lvwD_ListviewPrivate.Items(Counter).SubItems(3).Text)
            If PickQty - PickedQty > 0 Then
                ' Pick line is not yet satisfied 
                PickIdx = Counter
                Exit For
            End If
NextPick:
        Next

        ' Did we find a pick line??
        If PickIdx < 0 Then
            ' PickQty and PickedQty still hold the values from the last row whose quantities were
            ' read, and stay 0 if no row passed the filters. So no matching row gives -3, and
            ' matching rows that are all complete, such as 4/4, give -2. A last matching row of
            ' 0/0 also gives -3.
            If PickQty = 0 And PickedQty = 0 Then
                Return -3
            Else
                Return -2
            End If
        Else
            ' GetPickLineByPointer makes the chosen row the current pick line before its index is
            ' returned.
            Call GetPickLineByPointer(PickIdx)
            Return PickIdx
        End If

    End Function


#End Region

End Class
