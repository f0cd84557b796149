' Copies the field-label list from the server database into the local compact table
' ce_field_label, replacing its contents, and returns how many rows were inserted.
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe


Module modSQL2KCE

#Region "CompactDB"
    '----------------------------------------------------------------------------------
    ' Refresh Table
    '----------------------------------------------------------------------------------
    Public Function CE_FIELD_LABEL_RefreshTable() As Integer
        Dim iRet As Integer = 0
        Dim oCESelectCommand As SqlCeCommand
        oCESelectCommand = g_CEDB.Connection.CreateCommand()
        ' Opens the shared compact connection only when it is closed; it is left open on return.
        If oCESelectCommand.Connection.State = ConnectionState.Closed Then _
            oCESelectCommand.Connection.Open()
        Dim oCNSelectCommand As New SqlCommand
        Dim dr As SqlDataReader = Nothing

        ' A failed delete is ignored and the copy still proceeds.
        oCESelectCommand.CommandText = "delete ce_field_label "
        Try
            oCESelectCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        oCESelectCommand.CommandText = _
            "insert into ce_field_label (language, org_name, ud_name) values (? , ?, ?)"
        ' The insert uses positional ? markers, so these parameters must be added in the same
        ' order as the columns listed.
        oCESelectCommand.Parameters.Add(New SqlCeParameter("language", SqlDbType.NVarChar, 50))
        oCESelectCommand.Parameters.Add(New SqlCeParameter("org_name", SqlDbType.NVarChar, 50))
        oCESelectCommand.Parameters.Add(New SqlCeParameter("ud_name", SqlDbType.NVarChar, 50))


        modSQL2K.TestConnection(oCNSelectCommand)

        oCNSelectCommand.CommandType = CommandType.StoredProcedure
        oCNSelectCommand.CommandText = "rf3_get_fieldlabel_list"

        modUI.ShowWaitCursor()
        Try
            dr = oCNSelectCommand.ExecuteReader()
            While dr.Read()
                oCESelectCommand.Parameters("language").Value = dr("language").ToString()
                oCESelectCommand.Parameters("org_name").Value = dr("org_name").ToString()
                oCESelectCommand.Parameters("ud_name").Value = dr("ud_name").ToString()
                ' Each row is inserted on its own; a failing row is skipped and not counted, so 10
                ' rows read with 2 failures returns 8.
                Try
                    oCESelectCommand.ExecuteNonQuery()
                    iRet = iRet + 1
                Catch ex As Exception
                End Try
            End While

        Catch ex As Exception
        End Try
        ' dr stays Nothing if ExecuteReader threw, so the result is then 0.
        If dr IsNot Nothing Then dr.Close()
        modUI.HideWaitCursor()
        Return iRet
    End Function

#End Region

End Module
