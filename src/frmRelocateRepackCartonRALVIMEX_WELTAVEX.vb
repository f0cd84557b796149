' Drives a three-tab repack screen. The first tab collects client, location, pallet, item, grade
' and an outer carton number. The second tab adds inner cartons to that outer carton, and the
' third removes an inner carton from an outer carton. Lookup buttons store their own name in
' m_LastActiveControlName and open a shared popup; the Activated handler later copies the popup's
' choice into the matching textbox and picks the next focus. ValidateOuterCartonNo sets
' m_ValidOuterCartonNo, which the create step and the inner tab both depend on, so an outer carton
' must be validated before inner cartons can be added. Each database change goes through a stored
' procedure whose status, message and return value decide between an error beep with a message box
' and updating the list and tabs.
Option Explicit On

Imports System.Data.SqlClient

Public Class frmRelocateRepackCartonRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Holds the Name of the lookup button whose popup was just opened; the Activated handler uses
    ''' it to know which textbox receives the popup result, then clears it.
    ''' </summary>
    Dim m_LastActiveControlName As String

    ''' <summary>
    ''' Label mode and name are read from system config at load; "ALT" selects the alternate label
    ''' setting, and any other mode selects the standard one.
    ''' </summary>
    Dim m_CartonLabelMode As String
    Dim m_CartonLabelName As String
    ''' <summary>
    ''' Persisted per user as the strings "TRUE" or "FALSE" and mirrored in chkI_PrintLabel.
    ''' </summary>
    Dim m_PrintMode As String
    ''' <summary>
    ''' One instance of each is reused for every lookup; the code assigns Client and a carton number
    ''' on them and then reads their lists and fields.
    ''' </summary>
    Dim m_OuterCartonInfo As New clsOuterCartonInfo("", "")
    Dim m_InnerCartonInfo As New clsCartonInfo("", "", "")
    Dim m_ClientInfo As New clsClientInfo
    ''' <summary>
    ''' True only after ValidateOuterCartonNo passes every check; ClearTextboxes and a create result
    ''' below zero reset it, and the inner carton tab refuses to open while it is False.
    ''' </summary>
    Dim m_ValidOuterCartonNo As Boolean = False
    ''' <summary>
    ''' Marks the inner carton list as stale, so it is reloaded from m_OuterCartonInfo the next time
    ''' the inner tab is shown rather than on every tab change.
    ''' </summary>
    Dim m_RefreshInnerCartonListView As Boolean = False
    ''' <summary>
    ''' Last page the tab control settled on, used to jump back when the inner tab is refused.
    ''' </summary>
    Dim CurrentTabControlPage As Integer = 0

    ''' <summary>
    ''' Page indexes of TabControl1 in page order; SelectedIndex is compared with these values and
    ''' set to them.
    ''' </summary>
    Const TAB_OUTER_CARTON As Integer = 0
    Const TAB_INNER_CARTON As Integer = 1
    Const TAB_UNPACK As Integer = 2


    ''' <summary>
    ''' Runs when the form regains focus, which is how a popup's selection arrives. Each case
    ''' matches the button that opened the popup and copies SelectedResult into its textbox only
    ''' when IsSelected is true and the value differs. It then sets g_FocusControl to the next field
    ''' for a new value, or back to the same field on cancel or an unchanged value.
    ''' </summary>
    Private Sub frmRepackCarton_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnO_Client"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtO_Client.Text Then
                            txtO_Client.Text = g_frmPopup.SelectedResult
                            ' A client picked here is remembered the same way as one typed and
                            ' confirmed with Enter in txtClient_KeyUp.
                            RememberClient(txtO_Client.Text)
                            g_FocusControl = txtO_Location
                        Else
                            g_FocusControl = txtO_Client
                        End If
                    Else
                        g_FocusControl = txtO_Client
                    End If

                Case "btnO_Location"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtO_Location.Text Then
                            txtO_Location.Text = g_frmPopup.SelectedResult
                            ' Only a location picked from the popup is saved to user config; one
                            ' typed and confirmed with Enter is not.
                            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_LOCATION", txtO_Location.Text)
                            g_FocusControl = txtO_PalletNo
                        Else
                            g_FocusControl = txtO_Location
                        End If
                    Else
                        g_FocusControl = txtO_Location
                    End If

                Case "btnO_PalletNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtO_PalletNo.Text Then
                            txtO_PalletNo.Text = g_frmPopup.SelectedResult
                            g_FocusControl = txtO_ItemNo
                        Else
                            g_FocusControl = txtO_PalletNo
                        End If
                    Else
                        g_FocusControl = txtO_PalletNo
                    End If

                Case "btnO_ItemNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtO_ItemNo.Text Then
                            txtO_ItemNo.Text = g_frmPopup.SelectedResult
                            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_ITEM_NO", txtO_ItemNo.Text)
                        End If
                    End If
                    ' For item and grade, the next focus depends on whether the box holds a value,
                    ' not on whether the popup changed it, so picking the same item again still
                    ' advances to grade.
                    If txtO_ItemNo.Text <> "" Then
                        g_FocusControl = txtO_Grade
                    Else
                        g_FocusControl = txtO_ItemNo
                    End If

                Case "btnO_Grade"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtO_Grade.Text Then
                            txtO_Grade.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    If txtO_Grade.Text <> "" Then
                        g_FocusControl = txtO_OuterCartonNo
                    Else
                        g_FocusControl = txtO_Grade
                    End If

                Case "btnI_InnerCartonNo"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtI_InnerCartonNo.Text Then
                            txtI_InnerCartonNo.Text = g_frmPopup.SelectedResult
                        End If
                    End If
                    ' The picked carton is only placed in the box; adding it still needs Enter or
                    ' the add button.
                    g_FocusControl = txtI_InnerCartonNo

                Case "btnO_Details"
                    m_LastActiveControlName = ""

                    g_FocusControl = txtO_OuterCartonNo

            End Select
            ' Clearing after the Select also covers names with no case, so a later activation,
            ' such as returning from another window, does not replay an old popup result.
            m_LastActiveControlName = ""
        End If

    End Sub 'frmRepackCarton_Activated

    Private Sub frmRepackCarton_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not Me.MinimizeBox Then CloseForm(Me)

    End Sub

    Private Sub frmRepackCarton_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)

    End Sub

    ''' <summary>
    ''' Sets up in this order: form size and menu, an empty inner carton list, the default client
    ''' from g_Client, the label settings and the saved print mode. Focus goes to location if a
    ''' client is already known.
    ''' </summary>
    Private Sub frmRepackCarton_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)

        InitMainMenu1(mainMenu1, PanelA, PanelB)

        txtO_PalletNo.Text = ""

        m_RefreshInnerCartonListView = False
        InitListView()

        txtO_Client.Text = g_Client

        ' Index 1 of each config row is the value used. A blank standard label name falls back to
        ' the built-in report name, while a blank alternate name stays blank.
        m_CartonLabelMode = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_MODE")(1)
        If m_CartonLabelMode = "ALT" Then
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_ALT")(1)
        Else
            m_CartonLabelName = CE_SYSTEM_CONFIG_ReadOne("RPT_RECEIPT_CARTON_LABEL_STD")(1)
            If m_CartonLabelName = "" Then m_CartonLabelName = "SYSRPT - RF CHECKIN CARTON LABEL"
        End If
        m_PrintMode = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "LAST_ACCESSED_RELOCATE_PRINT_MODE")
        ' Any stored value other than exactly "TRUE", including an empty one, leaves printing
        ' unchecked.
        If m_PrintMode = "TRUE" Then
            chkI_PrintLabel.Checked = True
        Else
            chkI_PrintLabel.Checked = False
        End If

        If txtO_Client.Text <> "" Then
            SetFocusTextbox(txtO_Location, False)
        Else
            SetFocusTextbox(txtO_Client, False)
        End If

        ML_InitCaptions(Me)

    End Sub 'frmRepackCarton_Load

    ''' <summary>
    ''' Rebuilds the two columns (a running number and the inner carton number), clears existing
    ''' rows and widens the list to the tab control's width.
    ''' </summary>
    Private Sub InitListView()
        Dim lvw As ListView

        lvw = Me.lvwI_InnerCartonList

        With lvw
            .Items.Clear()
            With .Columns
                .Clear()
                .Add("#", 20, HorizontalAlignment.Left)
                .Add(ML_Text("Inner Carton No"), 100, HorizontalAlignment.Left)
            End With

            .FullRowSelect = True
            .View = View.Details

            .Size = New Size(Me.TabControl1.Size.Width, .Size.Height)
        End With

    End Sub 'InitListView

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearTextboxes()

    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DisplayDestPalletContents()

    End Sub

    Private Sub MenuItem1_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ClearTextboxes()

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        DisplayDestPalletContents()

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearTextboxes()

    End Sub

    Private Sub btnDetails_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnO_Details.Click
        DisplayDestPalletContents()

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearTextboxes()

    End Sub

    ''' <summary>
    ''' Resets every field except the client, and drops m_ValidOuterCartonNo so the inner carton tab
    ''' stays locked until an outer carton is validated again.
    ''' </summary>
    Private Sub ClearTextboxes()
        txtO_Location.Text = ""
        txtO_PalletNo.Text = ""
        txtO_ItemNo.Text = ""
        txtO_Grade.Text = ""
        txtO_OuterCartonNo.Text = ""
        m_ValidOuterCartonNo = False
        txtI_InnerCartonNo.Text = ""
        txtI_InnerCartonQty.Text = ""
        lvwI_InnerCartonList.Items.Clear()
        txtU_OuterCartonNo.Text = ""
        txtU_UnpackCartonNo.Text = ""

        SetFocusTextbox(txtO_Location, False)

    End Sub

    ''' <summary>
    ''' Tags the popup as the details one, so Activated returns focus to the outer carton box when
    ''' the popup closes.
    ''' </summary>
    Private Sub DisplayDestPalletContents()
        m_LastActiveControlName = "btnO_Details"

        g_frmPopup.PopupPalletItems(Me, txtO_OuterCartonNo, txtO_Client.Text, txtO_PalletNo.Text)

    End Sub


    Private Function RF3_REPACK_CREATE_OUTER_CARTON() As Integer
        Dim MySqlCommand As New SqlCommand
        Dim MySqlDataReader As SqlDataReader = Nothing
        Dim SQLStatus As String
        Dim SQLMessage As String
        Dim Ret_Value As Integer

        TestConnection(MySqlCommand)
        ShowWaitCursor()

        MySqlCommand.CommandType = CommandType.StoredProcedure
        MySqlCommand.CommandText = "rf3_repack_create_outer_carton"

        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@client", txtO_Client.Text))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        MySqlCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        MySqlCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@warehouse", g_UserProfile.Warehouse))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@location", txtO_Location.Text))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@pallet_no", txtO_PalletNo.Text))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@outer_carton_no", txtO_OuterCartonNo.Text))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@item_no", txtO_ItemNo.Text))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@grade", txtO_Grade.Text))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
        MySqlCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        'Execute query and checks for errors and also retrieves the query results (@sqlstatus and @sqlmsg)
        SQLStatus = ""
        SQLMessage = ""

        Try
            ' The reader is read once and closed before the output parameters are used, because
            ' ADO.NET fills output and return-value parameters only after the reader is closed.
            MySqlDataReader = MySqlCommand.ExecuteReader()
            MySqlDataReader.Read()
            MySqlDataReader.Close()

            SQLStatus = MySqlCommand.Parameters("@sqlstatus").Value.ToString
            SQLMessage = MySqlCommand.Parameters("@sqlmsg").Value.ToString
            Ret_Value = CInt(MySqlCommand.Parameters("RETURN_VALUE").Value)

        Catch ex As Exception
            If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
            Ret_Value = -999
            SQLMessage = "SQL Server error: " & ex.Message
        End Try

        HideWaitCursor()

        If Ret_Value <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & Ret_Value.ToString & vbNewLine & vbNewLine & SQLMessage, Me.Text)
        Else
            Sound_OK()
            ' On success, the inner list is marked for reload and the inner tab opens; the tab
            ' accepts because the carton was validated before this call.
            m_RefreshInnerCartonListView = True
            TabControl1.SelectedIndex = TAB_INNER_CARTON
        End If

        If IsNumeric(SQLStatus) Then
            Return CInt(SQLStatus)
        End If
        Return Ret_Value

    End Function

    ''' <summary>
    ''' Adds the scanned inner carton to the current outer carton. On success it adds the carton to
    ''' the list view locally rather than reloading the list, then clears and refocuses the scan box
    ''' for the next carton. The return value follows the same numeric-status rule as the create
    ''' call.
    ''' </summary>
    Private Function RF3_REPACK_ADD_INNER_CARTON_TO_OUTER_CARTON() As Integer
        Dim MySqlCommand As New SqlCommand
        Dim MySqlDataReader As SqlDataReader = Nothing
        Dim SQLStatus As String
        Dim SQLMessage As String
        Dim Ret_Value As Integer

        TestConnection(MySqlCommand)
        ShowWaitCursor()

        MySqlCommand.CommandType = CommandType.StoredProcedure
        MySqlCommand.CommandText = "rf3_repack_add_inner_carton_to_outer_carton"

        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@client", txtO_Client.Text))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        MySqlCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        MySqlCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@inner_carton_no", txtI_InnerCartonNo.Text))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@outer_carton_no", txtO_OuterCartonNo.Text))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
        MySqlCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        'Execute query and checks for errors and also retrieves the query results (@sqlstatus and @sqlmsg)
        SQLStatus = ""
        SQLMessage = ""

        Try
            MySqlDataReader = MySqlCommand.ExecuteReader()
            MySqlDataReader.Read()
            MySqlDataReader.Close()

            SQLStatus = MySqlCommand.Parameters("@sqlstatus").Value.ToString
            SQLMessage = MySqlCommand.Parameters("@sqlmsg").Value.ToString
            Ret_Value = CInt(MySqlCommand.Parameters("RETURN_VALUE").Value)

        Catch ex As Exception
            If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
            Ret_Value = -999
            SQLMessage = "SQL Server error: " & ex.Message
        End Try

        HideWaitCursor()

        If Ret_Value <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & Ret_Value.ToString & vbNewLine & vbNewLine & SQLMessage, Me.Text)
        Else
            ' The row is added before the box is cleared, because the new row takes its carton
            ' number from the box.
            AddInnerCartonListView(txtI_InnerCartonNo.Text)
            txtI_InnerCartonNo.Text = ""
            SetFocusTextbox(txtI_InnerCartonNo, False)
        End If

        If IsNumeric(SQLStatus) Then
            Return CInt(SQLStatus)
        End If
        Return Ret_Value

    End Function

    Private Function RF3_REPACK_REMOVE_INNER_CARTON_FROM_OUTER_CARTON( _
                    ByRef In_InnerCartonNo As String, _
                    ByRef InOut_OuterCartonNo As String _
                    ) As Integer
        Dim MySqlCommand As New SqlCommand
        Dim MySqlDataReader As SqlDataReader = Nothing
        Dim SQLStatus As String
        Dim SQLMessage As String
        Dim Ret_Value As Integer

        TestConnection(MySqlCommand)
        ShowWaitCursor()

        MySqlCommand.CommandType = CommandType.StoredProcedure
        MySqlCommand.CommandText = "rf3_repack_remove_inner_carton_from_outer_carton"

        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@client", txtO_Client.Text))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        MySqlCommand.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        MySqlCommand.Parameters("@sqlmsg").Direction = ParameterDirection.Output
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@inner_carton_no", In_InnerCartonNo))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@outer_carton_no", InOut_OuterCartonNo))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
        MySqlCommand.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        'Execute query and checks for errors and also retrieves the query results (@sqlstatus and @sqlmsg)
        SQLStatus = ""
        SQLMessage = ""

        Try
            MySqlDataReader = MySqlCommand.ExecuteReader()
            MySqlDataReader.Read()
            MySqlDataReader.Close()

            SQLStatus = MySqlCommand.Parameters("@sqlstatus").Value.ToString
            SQLMessage = MySqlCommand.Parameters("@sqlmsg").Value.ToString
            Ret_Value = CInt(MySqlCommand.Parameters("RETURN_VALUE").Value)

        Catch ex As Exception
            If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
            Ret_Value = -999
            SQLMessage = "SQL Server error: " & ex.Message
        End Try

        HideWaitCursor()

        If Ret_Value <> 0 Then
            If Ret_Value = -6 Then
                ' The error message is still shown for -6 before the caller asks about the other
                ' outer carton.
                InOut_OuterCartonNo = SQLStatus
            End If
            Sound_Error()
            ErrorMsgBox("Error : " & Ret_Value.ToString & vbNewLine & vbNewLine & SQLMessage, Me.Text)
        Else
            ' Marks the inner list stale, so the next visit to the inner tab reloads it without
            ' the removed carton.
            m_RefreshInnerCartonListView = True
            txtU_UnpackCartonNo.Text = ""
            SetFocusTextbox(txtU_UnpackCartonNo, False)
        End If

        Return Ret_Value

    End Function


    ''' <summary>
    ''' Each lookup button stores its own Name before opening the popup, and that Name must match a
    ''' case in the Activated handler for the result to be picked up.
    ''' </summary>
    Private Sub btnGrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnO_Grade.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        g_frmPopup.PopupGrade(Me, txtO_Grade)

    End Sub

    Private Sub btnCartonNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnI_InnerCartonNo.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        g_frmPopup.PopupCartonNos(Me, txtI_InnerCartonNo, txtO_Client.Text, g_UserProfile.UserID, "CS")

    End Sub

    ''' <summary>
    ''' Stores the checkbox state as "TRUE" or "FALSE" under the same key the load handler reads
    ''' back.
    ''' </summary>
    Private Sub chkPrintLabel_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If chkI_PrintLabel.Checked Then
            m_PrintMode = "TRUE"
        Else
            m_PrintMode = "FALSE"
        End If

        CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_RELOCATE_PRINT_MODE", m_PrintMode)

    End Sub

    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnO_Location.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        g_frmPopup.PopupLocations(Me, txtO_Location, g_UserProfile.Warehouse)

    End Sub

    Private Sub btnPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnO_PalletNo.Click
        ' The pallet lookup is scoped to a location, so it is refused until one is entered.
        If txtO_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location must be specified.", Me.Text)
            SetFocusTextbox(txtO_Location, False)
            Return
        End If

        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        g_frmPopup.PopupLocationPallets(Me, txtO_PalletNo, txtO_Client.Text, g_UserProfile.Warehouse, txtO_Location.Text, Nothing)

    End Sub

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnO_Client.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        g_frmPopup.PopupClient(Me, txtO_Client, txtO_Client, g_UserProfile.UserID, "")

    End Sub

    Private Sub txtClient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnItemNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnO_ItemNo.Click
        Dim ItemNo As String = ""

        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        ' An empty box sends % as the item filter instead of an empty string; a typed value is
        ' passed unchanged.
        If txtO_ItemNo.Text = "" Then
            ItemNo = "%"
        Else
            ItemNo = txtO_ItemNo.Text
        End If

        g_frmPopup.PopupProductList(Me, txtO_ItemNo, txtO_Client.Text, ItemNo, "Y", "1", "N", "N")

    End Sub

    ''' <summary>
    ''' On Enter, checks the client only when it differs from the one last checked. An unknown
    ''' client is rejected with a beep and m_ClientInfo.Client is cleared, so pressing Enter again
    ''' checks it again instead of treating it as already accepted. An empty client skips the
    ''' existence check and does not move focus.
    ''' </summary>
    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtO_Client.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            If m_ClientInfo.Client <> txtO_Client.Text Then
                m_ClientInfo.Client = txtO_Client.Text
                If txtO_Client.Text <> "" Then
                    If Not m_ClientInfo.ClientExists Then
                        Sound_Error()
                        m_ClientInfo.Client = ""
                        SetFocusTextbox(txtO_Client, False)
                        Exit Sub
                    End If
                End If
                RememberClient(txtO_Client.Text)
            End If

            If txtO_Client.Text <> "" Then
                SetFocusTextbox(txtO_Location, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter moves through location, pallet, item and grade in that order, but only when the
    ''' current box is not empty.
    ''' </summary>
    Private Sub txtLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtO_Location.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            If txtO_Location.Text <> "" Then
                SetFocusTextbox(txtO_PalletNo, False)
            End If
        End If

    End Sub

    Private Sub txtPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtO_PalletNo.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            If txtO_PalletNo.Text <> "" Then
                SetFocusTextbox(txtO_ItemNo, False)
            End If
        End If

    End Sub

    Private Sub txtItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtO_ItemNo.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            If txtO_ItemNo.Text <> "" Then
                SetFocusTextbox(txtO_Grade, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' A non-empty grade must be a key of clsGradeList.GradeList; an empty grade is not checked
    ''' here. Focus moves on to the outer carton box only when an item no has been entered.
    ''' </summary>
    Private Sub txtGrade_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtO_Grade.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            If txtO_Grade.Text <> "" Then
                If Not clsGradeList.GradeList.ContainsKey(Me.txtO_Grade.Text) Then
                    Sound_Error()
                    ErrorMsgBox(txtO_Grade.Text & " is an invalid grade.", Me.Text)
                    txtO_Grade.Text = ""
                    SetFocusTextbox(txtO_Grade, False)
                    Exit Sub
                End If
            End If

            If txtO_ItemNo.Text <> "" Then
                SetFocusTextbox(txtO_OuterCartonNo, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' On Enter with an outer carton number, silently sends focus to the first empty field among
    ''' client, location, pallet, item and grade, then validates. If the outer carton already holds
    ''' inner cartons, its stored pallet and grade replace the boxes and the inner tab opens. A
    ''' valid carton with no inner cartons yet stays on this tab so it can be created.
    ''' </summary>
    Private Sub txtOuterCartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtO_OuterCartonNo.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            If txtO_OuterCartonNo.Text = "" Then
                Exit Sub
            End If

            If txtO_Client.Text = "" Then
                SetFocusTextbox(txtO_Client, False)
                Exit Sub
            End If
            If txtO_Location.Text = "" Then
                SetFocusTextbox(txtO_Location, False)
                Exit Sub
            End If
            If txtO_PalletNo.Text = "" Then
                SetFocusTextbox(txtO_PalletNo, False)
                Exit Sub
            End If
            If txtO_ItemNo.Text = "" Then
                SetFocusTextbox(txtO_ItemNo, False)
                Exit Sub
            End If
            If txtO_Grade.Text = "" Then
                SetFocusTextbox(txtO_Grade, False)
                Exit Sub
            End If

            ValidateOuterCartonNo()

            If Not m_ValidOuterCartonNo Then
                txtO_OuterCartonNo.Text = ""
                SetFocusTextbox(txtO_OuterCartonNo, False)
                Exit Sub

            ElseIf m_OuterCartonInfo.InnerCartonNoList.Count > 0 Then
                If m_OuterCartonInfo.PalletNo <> txtO_PalletNo.Text Then
                    txtO_PalletNo.Text = m_OuterCartonInfo.PalletNo
                End If
                If m_OuterCartonInfo.Grade <> txtO_Grade.Text Then
                    txtO_Grade.Text = m_OuterCartonInfo.Grade
                End If

                m_RefreshInnerCartonListView = True
                TabControl1.SelectedIndex = TAB_INNER_CARTON

            Else
                SetFocusTextbox(txtO_OuterCartonNo, False)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs the same checks as pressing Enter on the outer carton box, but shows a message for each
    ''' missing field. ValidateOuterCartonNo rejects an existing record with an empty inner list,
    ''' and an outer carton that already has inner cartons just opens the inner tab. So the create
    ''' procedure is reached only for a carton whose RecNum is not above zero.
    ''' </summary>
    Private Sub btnCreateOuterCarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnO_CreateOuterCarton.Click

        If txtO_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            SetFocusTextbox(txtO_Client, False)
            Exit Sub
        End If

        If txtO_Location.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Location of pallet must be specified.", Me.Text)
            SetFocusTextbox(txtO_Location, False)
            Exit Sub
        End If
        If txtO_PalletNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Pallet No must be specified.", Me.Text)
            SetFocusTextbox(txtO_PalletNo, False)
            Exit Sub
        End If

        If txtO_ItemNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Item no must be specified.", Me.Text)
            SetFocusTextbox(txtO_ItemNo, False)
            Exit Sub
        End If

        If txtO_Grade.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Grade must be specified.", Me.Text)
            SetFocusTextbox(txtO_Grade, False)
            Exit Sub
        Else
            If Not clsGradeList.GradeList.ContainsKey(Me.txtO_Grade.Text) Then
                Sound_Error()
                ErrorMsgBox(txtO_Grade.Text & " is an invalid grade.", Me.Text)
                txtO_Grade.Text = ""
                SetFocusTextbox(txtO_Grade, False)
                Exit Sub
            End If
        End If

        If txtO_OuterCartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Outer Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtO_OuterCartonNo, False)
            Exit Sub
        End If

        ValidateOuterCartonNo()

        If Not m_ValidOuterCartonNo Then
            txtO_OuterCartonNo.Text = ""
            SetFocusTextbox(txtO_OuterCartonNo, False)
            Exit Sub

        ElseIf m_OuterCartonInfo.InnerCartonNoList.Count > 0 Then
            If m_OuterCartonInfo.PalletNo <> txtO_PalletNo.Text Then
                txtO_PalletNo.Text = m_OuterCartonInfo.PalletNo
            End If
            If m_OuterCartonInfo.Grade <> txtO_Grade.Text Then
                txtO_Grade.Text = m_OuterCartonInfo.Grade
            End If

            m_RefreshInnerCartonListView = True
            TabControl1.SelectedIndex = TAB_INNER_CARTON
            Exit Sub

        End If

        ' Only a negative result clears the valid flag; a positive error code shows its message
        ' but keeps the carton marked valid.
        If RF3_REPACK_CREATE_OUTER_CARTON() < 0 Then
            m_ValidOuterCartonNo = False
        End If

    End Sub

    ''' <summary>
    ''' Sets m_ValidOuterCartonNo to False first and to True only at the end, so every early exit
    ''' leaves the carton invalid. An existing record must be for the same item and must already
    ''' have inner cartons; otherwise it is reported as an inner carton. A carton in another
    ''' warehouse is refused, and one at another location can be relocated after a Yes answer. An
    ''' empty warehouse or location on the record skips that check.
    ''' </summary>
    Private Sub ValidateOuterCartonNo()
        Dim ans As Boolean
        Dim PalletNo As String
        Dim Err_No As Integer


        m_ValidOuterCartonNo = False

        m_OuterCartonInfo.Client = txtO_Client.Text
        m_OuterCartonInfo.OuterCartonNo = txtO_OuterCartonNo.Text

        If m_OuterCartonInfo.RecNum > 0 Then
            If m_OuterCartonInfo.ItemNo <> txtO_ItemNo.Text Then
                Sound_Error()
                ErrorMsgBox("Carton " & txtO_OuterCartonNo.Text & " is already configured for item " & m_OuterCartonInfo.ItemNo & " (" & m_OuterCartonInfo.ItemDescription & ") and cannot be reconfigured for item " & txtO_ItemNo.Text & ".", Me.Text)
                Exit Sub

            ElseIf m_OuterCartonInfo.InnerCartonNoList.Count = 0 Then
                Sound_Error()
                ErrorMsgBox("Carton " & txtO_OuterCartonNo.Text & " is an Inner Carton. It cannot be made into an Outer Carton!", Me.Text)
                Exit Sub
            End If
        End If

        If m_OuterCartonInfo.Warehouse <> g_UserProfile.Warehouse And m_OuterCartonInfo.Warehouse <> "" Then
            Sound_Error()
            ErrorMsgBox("Carton " & txtO_OuterCartonNo.Text & " is in warehouse " & m_OuterCartonInfo.Warehouse & " and cannot be transacted in the warehouse " & g_UserProfile.Warehouse & "!", Me.Text)
            Exit Sub
        ElseIf m_OuterCartonInfo.Location <> txtO_Location.Text And m_OuterCartonInfo.Location <> "" Then
            Sound_Error()
            If YesNoMsgBox("Carton " & txtO_OuterCartonNo.Text & " is in location " & m_OuterCartonInfo.Location & ", and must be relocated to location " & txtO_Location.Text & " before making it an Outer Carton. " & vbNewLine & vbNewLine & "Do you want to relocate " & txtO_OuterCartonNo.Text & " to location " & txtO_Location.Text & " first?", Me.Text, 1) = MsgBoxResult.Yes Then
                ans = True
                PalletNo = ""
                ' PalletNo starts empty and is passed to the relocate call; on failure its
                ' contents are shown as the error text beside Err_No.
                Err_No = SP_RF3A_RELOCATE_RELOCATE_CARTON(txtO_Client.Text, txtO_OuterCartonNo.Text, txtO_PalletNo.Text, ans, txtO_Location.Text, txtO_Grade.Text, PalletNo)
                If Err_No <> 0 Then
                    Sound_Error()
                    ErrorMsgBox("Carton " & txtO_OuterCartonNo.Text & " cannot be relocated to location " & txtO_Location.Text & "." & vbNewLine & vbNewLine & "(Error " & Err_No & " : " & PalletNo & ")", Me.Text)
                    Exit Sub
                Else
                    ' The info is refreshed after the move so later reads reflect the relocation.
                    m_OuterCartonInfo.Refresh()
                End If
            Else
                Exit Sub
            End If
        End If

        m_ValidOuterCartonNo = True

    End Sub

    Private Sub txtInnerCartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtI_InnerCartonNo.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            AddInnerCarton()
        End If

    End Sub

    Private Sub btnAddInnerCarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnI_AddInnerCarton.Click
        AddInnerCarton()

    End Sub

    ''' <summary>
    ''' Requires a client and an outer carton number from the first tab, and switches back to that
    ''' tab if either is missing. It also requires a scanned inner carton number. The inner carton's
    ''' serial count is shown in the quantity box, and a carton with zero serials is rejected before
    ''' the database is called.
    ''' </summary>
    Private Sub AddInnerCarton()
        If txtO_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            TabControl1.SelectedIndex = TAB_OUTER_CARTON
            SetFocusTextbox(txtO_Client, False)
            Exit Sub
        End If

        If txtO_OuterCartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Outer Carton No must be specified.", Me.Text)
            TabControl1.SelectedIndex = TAB_OUTER_CARTON
            SetFocusTextbox(txtO_OuterCartonNo, False)
            Exit Sub
        End If

        If txtI_InnerCartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtI_InnerCartonNo, False)
            Exit Sub
        End If

        m_InnerCartonInfo.Client = txtO_Client.Text
        m_InnerCartonInfo.CartonNo = txtI_InnerCartonNo.Text

        txtI_InnerCartonQty.Text = CStr(m_InnerCartonInfo.SerialNoList.Count)
        If CInt2(txtI_InnerCartonQty.Text) = 0 Then
            Sound_Error()
            ErrorMsgBox("Carton " & txtI_InnerCartonNo.Text & " has ZERO serials.", Me.Text)
            txtI_InnerCartonNo.Text = ""
            SetFocusTextbox(txtI_InnerCartonNo, False)
            Exit Sub
        End If

        RF3_REPACK_ADD_INNER_CARTON_TO_OUTER_CARTON()

    End Sub

    ''' <summary>
    ''' Numbers the new row as one more than the current row count and inserts it at the top,
    ''' matching RefreshInnerCartonListView with the newest carton first.
    ''' </summary>
    Private Sub AddInnerCartonListView(ByVal InCartonNo As String)

        Dim lvi As ListViewItem

        'Create a new ListViewItem and add it to the TOP of the ListView
        lvi = New ListViewItem

        With lvi
            .Text = CStr(Me.lvwI_InnerCartonList.Items.Count + 1)
            .SubItems.Add(InCartonNo)
        End With

        Me.lvwI_InnerCartonList.Items.Insert(0, lvi)

    End Sub

    ''' <summary>
    ''' Reloads the list only when it was marked stale, then clears the flag. Setting OuterCartonNo
    ''' again makes the info object describe the carton now in the box. Rows are numbered in list
    ''' order but each is inserted at the top, so a list A, B, C shows as 3 C, 2 B, 1 A.
    ''' </summary>
    Private Sub RefreshInnerCartonListView()
        Dim i As Integer
        Dim InnerCartonNo As String
        Dim lvi As ListViewItem

        If Not m_RefreshInnerCartonListView Then
            Exit Sub
        End If

        Me.lvwI_InnerCartonList.Items.Clear()

        m_OuterCartonInfo.OuterCartonNo = txtO_OuterCartonNo.Text

        i = 0
        For Each InnerCartonNo In m_OuterCartonInfo.InnerCartonNoList
            i += 1

            'Create a new ListViewItem and add it to the TOP of the ListView
            lvi = New ListViewItem

            With lvi
                .Text = CStr(i)
                .SubItems.Add(InnerCartonNo)
            End With

            Me.lvwI_InnerCartonList.Items.Insert(0, lvi)

        Next

        m_RefreshInnerCartonListView = False

    End Sub

    Private Sub txtUnpackCartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtU_UnpackCartonNo.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            RemoveInnerCarton()
        End If

    End Sub

    ''' <summary>
    ''' Needs a client, an outer carton and a carton to unpack, and rejects a carton that lists any
    ''' serials as already unpacked. If the removal returns -6, the user is asked whether to unpack
    ''' from the outer carton the procedure reported. On Yes, that number replaces the unpack tab's
    ''' outer carton and the removal is tried once more.
    ''' </summary>
    Private Sub RemoveInnerCarton()
        Dim rc As Integer
        Dim OuterCartonNo As String

        If txtO_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified.", Me.Text)
            TabControl1.SelectedIndex = TAB_OUTER_CARTON
            SetFocusTextbox(txtO_Client, False)
            Exit Sub
        End If

        If txtO_OuterCartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Outer Carton No must be specified.", Me.Text)
            TabControl1.SelectedIndex = TAB_OUTER_CARTON
            SetFocusTextbox(txtO_OuterCartonNo, False)
            Exit Sub
        End If

        If txtU_UnpackCartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified.", Me.Text)
            SetFocusTextbox(txtU_UnpackCartonNo, False)
            Exit Sub
        End If


        m_InnerCartonInfo.Client = txtO_Client.Text
        m_InnerCartonInfo.CartonNo = txtU_UnpackCartonNo.Text

        If m_InnerCartonInfo.SerialNoList.Count > 0 Then
            Sound_Error()
            ErrorMsgBox("Carton " & txtU_UnpackCartonNo.Text & " is already unpacked.", Me.Text)
            txtU_UnpackCartonNo.Text = ""
            SetFocusTextbox(txtU_UnpackCartonNo, False)
            Exit Sub
        End If


        ' The outer carton comes from the unpack tab's own box, which the tab change copies from
        ' the first tab.
        OuterCartonNo = txtU_OuterCartonNo.Text
        rc = RF3_REPACK_REMOVE_INNER_CARTON_FROM_OUTER_CARTON(txtU_UnpackCartonNo.Text, OuterCartonNo)
        If rc = -6 Then
            If YesNoMsgBox("Do you want to unpack inner carton " & txtU_UnpackCartonNo.Text & " from the " & vbNewLine & vbNewLine & OuterCartonNo & vbNewLine & vbNewLine & "outer carton instead?", "Unpack Carton", 1) = MsgBoxResult.Yes Then
                txtU_OuterCartonNo.Text = OuterCartonNo
                rc = RF3_REPACK_REMOVE_INNER_CARTON_FROM_OUTER_CARTON(txtU_UnpackCartonNo.Text, OuterCartonNo)
            End If
        End If

        ' The box is cleared whatever the outcome, including after a declined retry.
        txtU_UnpackCartonNo.Text = ""
        SetFocusTextbox(txtU_UnpackCartonNo, False)

    End Sub

    Private Sub btnUnpackCarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnU_UnpackCarton.Click
        RemoveInnerCarton()

    End Sub

    ''' <summary>
    ''' Sets the two menu captions for each tab: Clear and Details on the first tab, blank on the
    ''' others. The inner tab is refused while no valid outer carton exists. Setting SelectedIndex
    ''' back raises this event again for the restored page, which records CurrentTabControlPage, and
    ''' Exit Sub skips the final assignment here.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case TAB_OUTER_CARTON
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Details")

            Case TAB_INNER_CARTON
                If Not m_ValidOuterCartonNo Then
                    TabControl1.SelectedIndex = CurrentTabControlPage
                    Exit Sub
                End If
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                If m_RefreshInnerCartonListView Then
                    RefreshInnerCartonListView()
                End If
                SetFocusTextbox(txtI_InnerCartonNo, False)

            Case TAB_UNPACK
                MenuItem1.Text = ""
                MenuItem2.Text = ""
                ' The unpack tab takes the first tab's outer carton only when that box is not
                ' empty, so an outer carton typed here is kept when the first tab is blank.
                If txtU_OuterCartonNo.Text <> txtO_OuterCartonNo.Text _
                            And txtO_OuterCartonNo.Text <> "" Then
                    txtU_OuterCartonNo.Text = txtO_OuterCartonNo.Text
                End If
                SetFocusTextbox(txtU_UnpackCartonNo, False)

        End Select

        CurrentTabControlPage = TabControl1.SelectedIndex

    End Sub

    ''' <summary>
    ''' Fetches a new pallet number for the client and moves on to the item box; without a client,
    ''' nothing is fetched.
    ''' </summary>
    Private Sub btnNewPalletNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnO_NewPalletNo.Click

        If txtO_Client.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "New Pallet No")
            SetFocusTextbox(txtO_Client, False)
        Else
            txtO_PalletNo.Text = SP_RF3_GET_NEW_PALLET_NO(txtO_Client.Text, "")
            SetFocusTextbox(txtO_ItemNo, False)
        End If

    End Sub

    Private Sub btnNewOuterCartonNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnO_NewOuterCartonNo.Click
        RF3_GET_NEW_OUTER_CARTON_NO()
    End Sub

    ''' <summary>
    ''' Puts a newly issued outer carton number into the box without validating it; the user still
    ''' presses Enter or the create button to check and create it.
    ''' </summary>
    Private Sub RF3_GET_NEW_OUTER_CARTON_NO()
        Dim MySqlCommand As New SqlCommand

        TestConnection(MySqlCommand)
        ShowWaitCursor()

        MySqlCommand.CommandType = CommandType.StoredProcedure
        MySqlCommand.CommandText = "rf3_get_new_outer_carton_no"

        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@client", txtO_Client.Text))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
        MySqlCommand.Parameters.Add( _
                        New SqlClient.SqlParameter("@carton_no", SqlDbType.NVarChar, 50))
        MySqlCommand.Parameters("@carton_no").Direction = ParameterDirection.Output

        Try
            MySqlCommand.ExecuteNonQuery()

            txtO_OuterCartonNo.Text = MySqlCommand.Parameters("@carton_no").Value.ToString
        Catch ex As Exception
            ' The wait cursor is hidden inside the Catch because Exit Sub skips the later
            ' HideWaitCursor.
            HideWaitCursor()
            Sound_Error()
            ErrorMsgBox("SQL Server error: " & ex.Message, Me.Text)
            Exit Sub
        End Try
        HideWaitCursor()

    End Sub

    Private Sub btnO_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnO_Clear.Click
        ClearTextboxes()

    End Sub

    ''' <summary>
    ''' Resizes the tab control when SIP's Enabled state changes, but only when not on WINCE and
    ''' only below a Y scale of 2.5. Enabled gives 185 pixels and disabled 265, each multiplied by
    ''' the scale, so a scale of 2.0 gives 370 or 530. At a scale of 2.5 or more, the height is left
    ''' alone.
    ''' </summary>
    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
        If g_Platform <> "WINCE" Then
            If g_DeviceInfo.YScaling < 2.5 Then
                If SIP.Enabled Then
                    TabControl1.Height = CInt(185 * g_DeviceInfo.YScaling)
                Else
                    TabControl1.Height = CInt(265 * g_DeviceInfo.YScaling)
                End If
            End If
        End If
    End Sub


End Class
