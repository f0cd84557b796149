Imports System.Data.SqlClient

Partial Public Class frmStockCountQtyRecording
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tracks the page shown and the one before it, so a Back returns there.
    ''' </summary>
    Private m_CurrentTabControlPage As Integer = TAB_STKTAKE
    Private m_PreviousTabControlPage As Integer = TAB_STKTAKE

    ''' <summary>
    ''' Indexes above TAB_LAST are not pages and return to the previous page.
    ''' </summary>
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer
        If InTargetTabPage > TAB_LAST Then InTargetTabPage = m_PreviousTabControlPage
        If InSetSelectedIndexFlag = True Then
            m_PreviousTabControlPage = m_CurrentTabControlPage
            TabControl1.SelectedIndex = InTargetTabPage
        End If
        m_CurrentTabControlPage = TabControl1.SelectedIndex
        Select Case TabControl1.SelectedTab.Name
            Case "tabCartonList", "tabSerialList", "tabPalletList"
                FillRecordedLists()
        End Select
        Return m_CurrentTabControlPage
    End Function

    'Purpose: Check whether attribute field is displayed, enabled and left blank for user filling in
    'Return : < 0 : field is left blank
    '           0 : attribute disabled or filled-in
    Private Function FocusUnfilledAttribute(ByRef InTextbox As TextBox) As Integer
        FocusUnfilledAttribute = 0
        If InTextbox.Enabled = True And InTextbox.Text = "" Then
            InTextbox.Focus()
            FocusUnfilledAttribute = -1
        End If
    End Function

    ''' <summary>
    ''' Returns -1 when an enabled attribute box of the second attribute page is still blank.
    ''' </summary>
    Private Function CheckFocusTabAttribute2() As Integer
        For Each oTextbox As TextBox In New TextBox() {txtA2_CatchWeight, txtA2_ItemHeight, txtA2_ItemWidth, txtA2_ItemDepth, txtA2_ItemWeight, txtA2_PPQPacking, txtA2_PPQQty, txtA2_Supplier, txtA2_Owner}
            If oTextbox.Enabled = True And oTextbox.Text = "" Then Return -1
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Removes the recorded line m_ListviewRecordNo. Returns the procedure's RETURN_VALUE (0 on
    ''' success) or -996 to -999 on a failed call.
    ''' </summary>
    Private Function RF3_STKCOUNT_REMOVE_TRX() As Integer
        Dim oResult As Integer = 0
        Dim oSQLCommand As New SqlCommand
        Dim oSQLRecordSet As SqlDataReader = Nothing
        Dim sSQLMessage As String = ""

        TestConnection(oSQLCommand)
        ShowWaitCursor()
        With oSQLCommand
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_stkcount_remove_trx"
            .Parameters.Add(New SqlParameter("@client", txtN_Client.Text))
            .Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
            .Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@record_no", m_ListviewRecordNo))
            .Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
            Try
                oSQLRecordSet = .ExecuteReader
            Catch oSQLExcept As SqlClient.SqlException
                oResult = -996
                sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)
            Catch oExcept As Exception
                oResult = -997
                sSQLMessage = ExceptionMessage("Timeout Error", oExcept, oSQLCommand)
            End Try
            If oSQLRecordSet IsNot Nothing Then
                Try
                    oSQLRecordSet.Read()
                    oSQLRecordSet.Close()
                    sSQLMessage = .Parameters("@sqlmsg").Value.ToString
                    oResult = CInt(.Parameters("RETURN_VALUE").Value)
                Catch oSQLExcept As SqlClient.SqlException
                    oResult = -999
                    sSQLMessage = ExceptionMessage("SQL Exception", oSQLExcept, oSQLCommand)
                Catch oExcept As Exception
                    oResult = -998
                    sSQLMessage = ExceptionMessage("Visual Basic error", oExcept)
                End Try
            End If
        End With
        HideWaitCursor()
        If oResult < 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & oResult.ToString & vbNewLine & vbNewLine & sSQLMessage, "Remove Trx")
        End If
        Return oResult
    End Function

End Class
