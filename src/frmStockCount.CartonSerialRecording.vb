' Records cartons and serial numbers for a stock count. The operator scans or types a number. Each
' accepted entry goes to a stored procedure and is then mirrored on screen: in the combo box list,
' the running count and the last-entry box. RF3_STKCOUNT_START_RECORDING opens a count and stores
' its count number in m_CountNo. Every add and remove procedure call passes that number back, so
' it has to run before anything is recorded. The four add/remove wrappers share one pattern: run
' the procedure, turn any exception into -999 and show an error box for any negative result.
' Callers change the screen only on a result of exactly 0.
#Region "Imports statements"

Imports System.Data.SqlClient
Imports System.ComponentModel
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ClassLibrary.modGlobalVariables
Imports WMS_RF3_ClassLibrary.modUI
Imports WMS_RF3_ClassLibrary.modSQL2K
Imports WMS_RF3_ClassLibrary.modSound
Imports WMS_RF3_ClassLibrary.modFunctions
Imports WMS_RF3_ClassLibrary.clsClientInfo
Imports WMS_RF3_ClassLibrary.clsLocation
Imports WMS_RF3_ClassLibrary.clsSKU
Imports WMS_RF3_ClassLibrary.clsWarehouse
Imports NetworkPrintingHelper

#End Region

Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

#Region "Private Const declaration"

#End Region

#Region "Private Variables declaration"

#End Region

#Region "Controls"

#End Region

#Region "Form ReSize EventArgs variables"

#End Region

#Region "Generic Functions"

    ''' <summary>
    ''' Decides whether counting of the current location may go ahead, returning True to continue
    ''' and False to stop. The location check runs only when the client's recount confirmation flag
    ''' is "Y". Otherwise the count is always allowed.
    ''' </summary>
    Private Function PromptRecountLocationConfirmation() As Boolean

        Dim intRtnVal As Integer
        Dim strAddMsg As String

        If m_ClientInfo.StkcountRecountConfirmationFlag = "Y" Then

            ' Get location stock count no
            strAddMsg = ""
            ' The result is read three ways: negative values are errors, 0 means the location has
            ' not been counted yet, and any positive value means it has been counted before and
            ' the operator must confirm.
            intRtnVal = RF3_STKCOUNT_GET_LOCATION_COUNT_NO()
            If intRtnVal < 0 Then

                Sound_Error()
                ' Only -1 and -2 have specific wording. Any other negative code falls to the
                ' generic message, but the numeric code is still shown in the box.
                Select Case intRtnVal
                    Case -1 : strAddMsg = m_StockCountLocation.Location + " location does not exist."
                    Case -2 : strAddMsg = m_StockCountLocation.Location + " location is not in AVAIL status and cannot be stock counted."
                    Case Else : strAddMsg = m_StockCountLocation.Location + " has an undefined error."
                End Select
                Sound_Error()
                ErrorMsgBox("Error : " + intRtnVal.ToString + vbCrLf + vbCrLf + strAddMsg, "Get Location Count No")
                Return False

            ElseIf intRtnVal = 0 Then

                ' A location with no previous count needs no question, so counting proceeds
                ' straight away.
                Return True

            Else

                ' Prompt recount confirmation
                Sound_Attention()
                ' Any answer other than Yes, including closing the box, returns False and stops
                ' the recount.
                If YesNoMsgBox(m_StockCountLocation.Location + " has already been stock counted. Count location again?", "Recount Location", 1) = MsgBoxResult.Yes Then
                    Return True
                Else
                    Return False
                End If

            End If

        Else
            Return True
        End If

    End Function

#End Region

#Region "Event Procedures"

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' The current page is saved as the previous page before switching, so the switch logic can
        ' still see where the operator came from. The False argument is passed through to
        ' SwitchTabPage unchanged.
        PreviousTabControlPage = CurrentTabControlPage
        SwitchTabPage(TabControl1.SelectedIndex, False)

    End Sub

    ''' <summary>
    ''' Shared KeyUp handler for both scan combos, dispatched by control name, so a rename in the
    ''' designer silently stops the matching branch. It acts only on Enter, which handheld scanners
    ''' typically send after a barcode.
    ''' </summary>
    Private Sub txtT_CartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboT_CartonNo.KeyUp, cboT_SerialNo.KeyUp

        Dim sOriText As String
        Dim sCtrlName As String

        sOriText = CType(sender, ComboBox).Text
        sCtrlName = CType(sender, ComboBox).Name.ToString
        If e.KeyCode <> Keys.Enter Then Exit Sub

        Select Case sCtrlName

            ' The carton quantity is looked up before AddCarton runs, because AddCarton clears the
            ' carton text once it finishes.
            Case "cboT_CartonNo"
                GetStkcountCartonQty()
                AddCarton()
            Case "cboT_SerialNo"
                AddSerial()

        End Select

    End Sub

    ''' <summary>
    ''' Acts only on Enter and, for a control named cboT_CartonNo, writes the carton's serial count
    ''' from the query into the quantity box.
    ''' </summary>
    Private Sub txtT_SerialNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim sOriText As String
        Dim sCtrlName As String

        sOriText = CType(sender, TextBox).Text
        sCtrlName = CType(sender, TextBox).Name.ToString
        If e.KeyCode <> Keys.Enter Then Exit Sub

        Select Case sCtrlName

            Case "cboT_SerialNo"

            Case "cboT_CartonNo"
                txtT_CartonQty.Text = SP_RF3_QUERY_CARTON_SERIAL_COUNT(txtN_Client.Text, cboT_CartonNo.Text)

        End Select

    End Sub

    Private Function RF3_STKCOUNT_START_RECORDING() As Integer

        Dim cmdTmp As New SqlCommand
        Dim drTmp As SqlDataReader = Nothing
        Dim intRtnVal As Integer
        Dim strRtnMsg As String

        ' The connection is prepared on the command before the wait cursor is shown. This call
        ' sits outside the Try, so its failures are not converted to -999.
        TestConnection(cmdTmp)

        ShowWaitCursor()
        cmdTmp.CommandType = CommandType.StoredProcedure
        cmdTmp.CommandText = "rf3_stkcount_start_recording"

        ' Add parameters
        ' @client=N'830',@stocktake_no=N'00000001',@warehouse=N'0J',@location=N'A2/F',@pallet_no=NULL,@count_no=@msg2
        ' @sqlstatus=@msg3 OUTPUT,@sqlmsg=@msg4 OUTPUT
        cmdTmp.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdTmp.Parameters.Add(New SqlParameter("@stocktake_no", txtN_StockCountNo.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        ' The location comes from m_StockCountLocation here, while the add and remove wrappers
        ' send txtTQ_Location.Text. Both must hold the same location for the calls to match one
        ' count.
        cmdTmp.Parameters.Add(New SqlParameter("@location", m_StockCountLocation.Location))
        cmdTmp.Parameters.Add(New SqlParameter("@pallet_no", cboTQ_PalletNo.Text))
        ' @count_no is declared with type only and no value because it is output-only. The
        ' procedure fills it.
        cmdTmp.Parameters.Add(New SqlParameter("@count_no", SqlDbType.Int))
        cmdTmp.Parameters("@count_no").Direction = ParameterDirection.Output

        cmdTmp.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        cmdTmp.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmdTmp.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        ' The procedure's integer RETURN value is captured through a ReturnValue-direction
        ' parameter. It is the result code this function hands back, while @sqlmsg supplies the
        ' text for the error box.
        cmdTmp.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdTmp.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try

            cmdTmp.ExecuteNonQuery()

            ' execute return value
            ' @RC = 0 - successful
            '     <> 0
            '        RC    DESCRIPTION
            '        -1    Client not in Client Table OR Client Closed
            '        -2    No Control Record in Stock Take Control for Stocktake Number
            '        -3    Location Stock Take Status is closed
            m_CountNo = CInt(cmdTmp.Parameters("@count_no").Value)
            ' @sqlstatus is declared as output but only @sqlmsg is read back for display.
            strRtnMsg = cmdTmp.Parameters("@sqlmsg").Value.ToString
            intRtnVal = CInt2(cmdTmp.Parameters("RETURN_VALUE").Value)

        Catch sqlex As Exception

            ' On any exception the count number is reset to 0, so later add and remove calls send
            ' count 0 rather than a stale number from an earlier session. The code -999 marks a
            ' client-side failure, separate from the procedure's own negative codes. The exception
            ' can be a connection failure, or a null @count_no that CInt cannot convert.
            m_CountNo = 0
            intRtnVal = -999
            strRtnMsg = "SQL Server error: " + sqlex.Message

        End Try

        ' The wait cursor is hidden after the Try block. Every exception inside it is caught, so
        ' the cursor is restored on both the success and the failure path.
        HideWaitCursor()

        ' Negative results are reported here, so callers only need to test the value and never
        ' show their own message. Zero and positive values return without any message.
        If intRtnVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + intRtnVal.ToString + vbCrLf + vbCrLf + strRtnMsg, Me.Text)
            Return intRtnVal
        Else
            Return intRtnVal
        End If

    End Function

    Private Sub frmStockCount_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The CancelEventArgs is passed on, so ClosingForm can cancel the close.
        ClosingForm(Me, e)
    End Sub

    Private Sub SetRadiobuttonTextboxBackColor()
    End Sub

    Private Sub SetRadiobuttonTextboxFocus()
    End Sub

#End Region


#Region "T_PackPallet"

    ''' <summary>
    ''' Clears the carton entry, quantity and count boxes. The combo's Items list, which holds the
    ''' cartons already recorded, is left as it is.
    ''' </summary>
    Private Sub T_PackPalletRefresh()

        cboT_CartonNo.Text = ""
        cboT_CartonNo.SelectedIndex = -1
        txtT_CartonQty.Text = ""
        txtT_CartonCount.Text = ""

    End Sub

    Private Sub btnCartonDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT_CartonDetails.Click

        ' The clicked button's name is kept in m_LastActiveControlName before the carton serials
        ' popup opens. The popup receives the carton combo together with the client and carton
        ' number.
        m_LastActiveControlName = CType(sender, Button).Name
        'Open the popup screen for carton serials
        g_frmPopup.PopupCartonSerials(Me, cboT_CartonNo, txtN_Client.Text, cboT_CartonNo.Text)

    End Sub

    ''' <summary>
    ''' Same popup as the carton details button, but it first refuses an empty carton number with an
    ''' error sound and returns focus to the carton combo.
    ''' </summary>
    Private Sub GetCartonSerials()

        If cboT_CartonNo.Text = "" Then

            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            cboT_CartonNo.Focus()
            Exit Sub

        End If

        m_LastActiveControlName = "btnCartonDetails"
        g_frmPopup.PopupCartonSerials(Me, cboT_CartonNo, txtN_Client.Text, cboT_CartonNo.Text)

    End Sub

    ''' <summary>
    ''' An empty handler on the three Back buttons. Having a handler stops the default Back action
    ''' from closing the program.
    ''' </summary>
    Private Sub btn_Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnC_Back.Click, btnS_Back.Click, btnP_Back.Click
        'Do nothing but prevent dotnet default to close the program
    End Sub

    ''' <summary>
    ''' Fills the quantity box with the carton's serial count. The carton query is tried first and
    ''' the stock-count query is used only when it returns 0. For example, a carton with 0 serials
    ''' on the first query and 5 on the stock-count query shows 5. A carton that is 0 on both shows
    ''' 0.
    ''' </summary>
    Private Sub GetStkcountCartonQty()

        Dim intQty As Integer
        intQty = SP_RF3_QUERY_CARTON_SERIAL_COUNT(txtN_Client.Text, cboT_CartonNo.Text)
        If intQty = 0 Then
            intQty = SP_RF3_QUERY_CARTON_SERIAL_STKCOUNT_COUNT(txtN_Client.Text, cboT_CartonNo.Text)
        End If

        txtT_CartonQty.Text = intQty.ToString

    End Sub

    Private Sub cboT_CartonNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboT_CartonNo.SelectedIndexChanged
        ' Picking a carton from the dropdown refreshes its quantity, the same lookup the Enter key
        ' does.
        GetStkcountCartonQty()
    End Sub

    ''' <summary>
    ''' A carton number takes priority. If both boxes hold text, only the carton is added and the
    ''' serial text stays for the next press.
    ''' </summary>
    Private Sub btnT_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT_Add.Click
        If cboT_CartonNo.Text <> "" Then
            AddCarton()
        ElseIf cboT_SerialNo.Text <> "" Then
            AddSerial()
        End If
    End Sub

    ''' <summary>
    ''' The combo's Items list is the set of cartons recorded in this session and acts as a
    ''' duplicate guard. A carton already in the list is cleared without calling the procedure.
    ''' </summary>
    Private Sub AddCarton()

        Dim intRtnVal As Integer

        If cboT_CartonNo.Text <> "" Then

            If cboT_CartonNo.Items.Contains(cboT_CartonNo.Text) = False Then
                ' Only a result of exactly 0 updates the screen. Negative codes have already been
                ' reported by the wrapper, and a positive code leaves the list unchanged without
                ' any message.
                intRtnVal = RF3_STKCOUNT_RECORDING_ADD_CARTON()
                If intRtnVal = 0 Then
                    ' New cartons are inserted at index 0, so the newest scan is at the top. The
                    ' count box is the item total: adding a third distinct carton shows 3.
                    cboT_CartonNo.Items.Insert(0, cboT_CartonNo.Text)
                    txtT_CartonCount.Text = cboT_CartonNo.Items.Count.ToString
                    txtT_LastCartonNo.Text = cboT_CartonNo.Text
                End If
            End If

            ' The entry is cleared even when the add failed or was a duplicate, ready for the next
            ' scan. The text of a failed entry is therefore lost.
            cboT_CartonNo.Text = ""
            cboT_CartonNo.SelectedIndex = -1

        End If

        cboT_CartonNo.Focus()

    End Sub

    ''' <summary>
    ''' The reverse of AddCarton: the procedure is called only for a carton already in the session
    ''' list, and the list entry is removed only when the procedure returns 0.
    ''' </summary>
    Private Sub RemoveCarton()

        Dim intRtnVal As Integer
        Dim intIndex As Integer

        If cboT_CartonNo.Text <> "" Then

            If cboT_CartonNo.Items.Contains(cboT_CartonNo.Text) = True Then
                intRtnVal = RF3_STKCOUNT_RECORDING_REMOVE_CARTON()
                If intRtnVal = 0 Then
                    ' The last-carton box shows the carton just removed. It is set before
                    ' RemoveAt, while the text still holds the number.
                    txtT_LastCartonNo.Text = cboT_CartonNo.Text
                    intIndex = cboT_CartonNo.Items.IndexOf(cboT_CartonNo.Text)
                    cboT_CartonNo.Items.RemoveAt(intIndex)
                    txtT_CartonCount.Text = cboT_CartonNo.Items.Count.ToString
                End If
            End If

            cboT_CartonNo.Text = ""
            cboT_CartonNo.SelectedIndex = -1

        End If

        cboT_CartonNo.Focus()

    End Sub

    ''' <summary>
    ''' The serial counterpart of AddCarton, using the serial combo's own list and count. Duplicates
    ''' are skipped without a server call, and the list changes only on a 0 result.
    ''' </summary>
    Private Sub AddSerial()

        Dim intRtnVal As Integer

        If cboT_SerialNo.Text <> "" Then

            If cboT_SerialNo.Items.Contains(cboT_SerialNo.Text) = False Then
                intRtnVal = RF3_STKCOUNT_RECORDING_ADD_SERIAL()
                If intRtnVal = 0 Then
                    ' Newest serial goes to the top, and the serial count becomes the number of
                    ' distinct serials in the list.
                    cboT_SerialNo.Items.Insert(0, cboT_SerialNo.Text)
                    txtT_SerialCount.Text = cboT_SerialNo.Items.Count.ToString
                    txtT_LastSerialNo.Text = cboT_SerialNo.Text
                End If
            End If

            cboT_SerialNo.Text = ""
            cboT_SerialNo.SelectedIndex = -1

        End If

        cboT_SerialNo.Focus()

    End Sub

    ''' <summary>
    ''' The serial counterpart of RemoveCarton: it acts only on a serial present in the list, and
    ''' the entry is removed only after the procedure returns 0.
    ''' </summary>
    Private Sub RemoveSerial()

        Dim intRtnVal As Integer
        Dim intIndex As Integer

        If cboT_SerialNo.Text <> "" Then

            If cboT_SerialNo.Items.Contains(cboT_SerialNo.Text) = True Then
                intRtnVal = RF3_STKCOUNT_RECORDING_REMOVE_SERIAL()
                If intRtnVal = 0 Then
                    ' Records the removed serial as the last one before its list entry is deleted.
                    txtT_LastSerialNo.Text = cboT_SerialNo.Text
                    intIndex = cboT_SerialNo.Items.IndexOf(cboT_SerialNo.Text)
                    cboT_SerialNo.Items.RemoveAt(intIndex)
                    txtT_SerialCount.Text = cboT_SerialNo.Items.Count.ToString
                End If
            End If

            cboT_SerialNo.Text = ""
            cboT_SerialNo.SelectedIndex = -1

        End If

        cboT_SerialNo.Focus()

    End Sub

    ''' <summary>
    ''' Records one carton against the open count. The carton number comes from the combo's current
    ''' text, so this must run before AddCarton clears it. Returns the procedure's code, or -999
    ''' when the call throws.
    ''' </summary>
    Private Function RF3_STKCOUNT_RECORDING_ADD_CARTON() As Integer

        Dim cmdTmp As New SqlCommand
        Dim drTmp As SqlDataReader = Nothing
        Dim intRtnVal As Integer
        Dim strRtnMsg As String

        TestConnection(cmdTmp)
        ShowWaitCursor()

        cmdTmp.CommandType = CommandType.StoredProcedure
        cmdTmp.CommandText = "rf3_stkcount_recording_add_carton"

        ' Add parameters
        ' rf3_stkcount_recording_add_carton @client nvarchar(50),@operator nvarchar(50),@stocktake_no nvarchar(20)
        ' ,@warehouse nvarchar(50),@location nvarchar(50),@count_no int ,@carton_no nvarchar(20),@sqlstatus varchar(10) OUTPUT
        ' ,@sqlmsg varchar(255) OUTPUT
        cmdTmp.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdTmp.Parameters.Add(New SqlParameter("@stocktake_no", txtN_StockCountNo.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        cmdTmp.Parameters.Add(New SqlParameter("@location", txtTQ_Location.Text))
        ' m_CountNo links this carton to the session opened by RF3_STKCOUNT_START_RECORDING. If
        ' that call failed, the value is 0.
        cmdTmp.Parameters.Add(New SqlParameter("@count_no", m_CountNo))
        cmdTmp.Parameters.Add(New SqlParameter("@carton_no", cboT_CartonNo.Text))

        cmdTmp.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        cmdTmp.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmdTmp.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        cmdTmp.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdTmp.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try

            cmdTmp.ExecuteNonQuery()

            ' execute return value
            ' @RC = 0 - successful
            '     <> 0
            '        RC    DESCRIPTION
            '        -1    Client not in Client Table OR Client Closed
            '        -2    No Control Record in Stock Take Control for Stocktake Number
            '        -3    Location Stock Take Status is closed
            strRtnMsg = cmdTmp.Parameters("@sqlmsg").Value.ToString
            intRtnVal = CInt2(cmdTmp.Parameters("RETURN_VALUE").Value)

        Catch sqlex As Exception

            intRtnVal = -999
            strRtnMsg = "SQL Server error: " + sqlex.Message

        End Try

        HideWaitCursor()

        ' Negative codes raise the error box here, so AddCarton only checks for 0. Positive codes
        ' are returned silently.
        If intRtnVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + intRtnVal.ToString + vbCrLf + vbCrLf + strRtnMsg, Me.Text)
            Return intRtnVal
        Else
            Return intRtnVal
        End If

    End Function

    ''' <summary>
    ''' Removes one carton from the open count, with the same parameters as the add call. The carton
    ''' text must still be in the combo when RemoveCarton calls it.
    ''' </summary>
    Private Function RF3_STKCOUNT_RECORDING_REMOVE_CARTON() As Integer

        Dim cmdTmp As New SqlCommand
        Dim drTmp As SqlDataReader = Nothing
        Dim intRtnVal As Integer
        Dim strRtnMsg As String

        TestConnection(cmdTmp)
        ShowWaitCursor()

        cmdTmp.CommandType = CommandType.StoredProcedure
        cmdTmp.CommandText = "rf3_stkcount_recording_remove_carton"

        ' Add parameters
        ' rf3_stkcount_recording_remove_carton @client nvarchar(50),@operator nvarchar(50),@stocktake_no nvarchar(20)
        ' ,@warehouse nvarchar(50),@location nvarchar(50),@count_no int ,@carton_no nvarchar(20),@sqlstatus varchar(10) OUTPUT
        ' ,@sqlmsg varchar(255) OUTPUT

        cmdTmp.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdTmp.Parameters.Add(New SqlParameter("@stocktake_no", txtN_StockCountNo.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        cmdTmp.Parameters.Add(New SqlParameter("@location", txtTQ_Location.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@count_no", m_CountNo))
        cmdTmp.Parameters.Add(New SqlParameter("@carton_no", cboT_CartonNo.Text))

        cmdTmp.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        cmdTmp.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmdTmp.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        cmdTmp.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdTmp.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try

            cmdTmp.ExecuteNonQuery()

            ' execute return value
            ' @RC = 0 - successful
            '     <> 0
            '        RC    DESCRIPTION
            '        -1    Client not in Client Table OR Client Closed
            '        -2    No Control Record in Stock Take Control for Stocktake Number
            '        -3    Location Stock Take Status is closed
            strRtnMsg = cmdTmp.Parameters("@sqlmsg").Value.ToString
            intRtnVal = CInt2(cmdTmp.Parameters("RETURN_VALUE").Value)

        Catch sqlex As Exception

            intRtnVal = -999
            strRtnMsg = "SQL Server error: " + sqlex.Message

        End Try

        HideWaitCursor()

        ' As with the add call, only negative codes produce a message, and RemoveCarton treats
        ' anything other than 0 as a failure to remove.
        If intRtnVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + intRtnVal.ToString + vbCrLf + vbCrLf + strRtnMsg, Me.Text)
            Return intRtnVal
        Else
            Return intRtnVal
        End If

    End Function

    Private Function RF3_STKCOUNT_RECORDING_ADD_SERIAL() As Integer

        Dim cmdTmp As New SqlCommand
        Dim drTmp As SqlDataReader = Nothing
        Dim intRtnVal As Integer
        Dim strRtnMsg As String

        TestConnection(cmdTmp)
        ShowWaitCursor()

        cmdTmp.CommandType = CommandType.StoredProcedure
        cmdTmp.CommandText = "rf3_stkcount_recording_add_serial"

        ' Add parameters
        ' rf3_stkcount_recording_add_serial @client nvarchar(50),@operator nvarchar(50),@stocktake_no nvarchar(20)
        ' ,@warehouse nvarchar(50),@location nvarchar(50),@count_no int ,@serial_no nvarchar(20),@sqlstatus varchar(10) OUTPUT
        ' ,@sqlmsg varchar(255) OUTPUT
        cmdTmp.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdTmp.Parameters.Add(New SqlParameter("@stocktake_no", txtN_StockCountNo.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        cmdTmp.Parameters.Add(New SqlParameter("@location", txtTQ_Location.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@count_no", m_CountNo))
        cmdTmp.Parameters.Add(New SqlParameter("@serial_no", cboT_SerialNo.Text))

        cmdTmp.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        cmdTmp.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmdTmp.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        cmdTmp.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdTmp.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try

            cmdTmp.ExecuteNonQuery()

            ' execute return value
            ' @RC = 0 - successful
            '     <> 0
            '        RC    DESCRIPTION
            '        -1    Client not in Client Table OR Client Closed
            '        -2    No Control Record in Stock Take Control for Stocktake Number
            '        -3    Location Stock Take Status is closed
            strRtnMsg = cmdTmp.Parameters("@sqlmsg").Value.ToString
            intRtnVal = CInt2(cmdTmp.Parameters("RETURN_VALUE").Value)

        Catch sqlex As Exception

            intRtnVal = -999
            strRtnMsg = "SQL Server error: " + sqlex.Message

        End Try

        HideWaitCursor()

        ' Negative results are reported here. AddSerial then leaves its list and count unchanged.
        If intRtnVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + intRtnVal.ToString + vbCrLf + vbCrLf + strRtnMsg, Me.Text)
            Return intRtnVal
        Else
            Return intRtnVal
        End If

    End Function

    ''' <summary>
    ''' Removes one serial number from the open count, taking it from the serial combo's current
    ''' text before RemoveSerial clears it.
    ''' </summary>
    Private Function RF3_STKCOUNT_RECORDING_REMOVE_SERIAL() As Integer

        Dim cmdTmp As New SqlCommand
        Dim drTmp As SqlDataReader = Nothing
        Dim intRtnVal As Integer
        Dim strRtnMsg As String

        TestConnection(cmdTmp)
        ShowWaitCursor()

        cmdTmp.CommandType = CommandType.StoredProcedure
        cmdTmp.CommandText = "rf3_stkcount_recording_remove_serial"

        ' Add parameters
        ' rf3_stkcount_recording_remove_serial @client nvarchar(50),@operator nvarchar(50),@stocktake_no nvarchar(20)
        ' ,@warehouse nvarchar(50),@location nvarchar(50),@count_no int ,@serial_no nvarchar(20),@sqlstatus varchar(10) OUTPUT
        ' ,@sqlmsg varchar(255) OUTPUT

        cmdTmp.Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmdTmp.Parameters.Add(New SqlParameter("@stocktake_no", txtN_StockCountNo.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@warehouse", g_UserProfile.Warehouse))
        cmdTmp.Parameters.Add(New SqlParameter("@location", txtTQ_Location.Text))
        cmdTmp.Parameters.Add(New SqlParameter("@count_no", m_CountNo))
        cmdTmp.Parameters.Add(New SqlParameter("@serial_no", cboT_SerialNo.Text))

        cmdTmp.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 10))
        cmdTmp.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmdTmp.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
        cmdTmp.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        cmdTmp.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdTmp.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        Try

            cmdTmp.ExecuteNonQuery()

            ' execute return value
            ' @RC = 0 - successful
            '     <> 0
            '        RC    DESCRIPTION
            '        -1    Client not in Client Table OR Client Closed
            '        -2    No Control Record in Stock Take Control for Stocktake Number
            '        -3    Location Stock Take Status is closed
            strRtnMsg = cmdTmp.Parameters("@sqlmsg").Value.ToString
            intRtnVal = CInt2(cmdTmp.Parameters("RETURN_VALUE").Value)

        Catch sqlex As Exception

            intRtnVal = -999
            strRtnMsg = "SQL Server error: " + sqlex.Message

        End Try

        HideWaitCursor()

        ' Negative results are reported here, and RemoveSerial keeps the list entry for any result
        ' other than 0.
        If intRtnVal < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " + intRtnVal.ToString + vbCrLf + vbCrLf + strRtnMsg, Me.Text)
            Return intRtnVal
        Else
            Return intRtnVal
        End If

    End Function

#End Region

End Class
