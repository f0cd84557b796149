Imports System.Data.SqlServerCe

''' <summary>
''' Helpers over the local SQLCE database g_CEDB. Settings live in ce_system_config (config_key,
''' config_value) for the device and ce_user_config (user_id, config_key, config_value) per user.
''' Each helper opens the shared connection again when it finds it closed, and a missing setting
''' reads as "".
''' </summary>
Module modSQLCE

  Private Function CE_Command(ByVal InSQL As String) As SqlCeCommand
    Dim cmd As SqlCeCommand
    cmd = g_CEDB.OpenConnection().CreateCommand()
    cmd.CommandText = InSQL
    Return cmd
  End Function

  ''' <summary>
  ''' Returns the setting as a row: index 0 holds the key and index 1 the value ("" when the key
  ''' is not on file).
  ''' </summary>
  Public Function CE_SYSTEM_CONFIG_ReadOne(ByVal InKey As String) As String()
    Dim Row() As String = New String() {InKey, ""}
    Dim cmd As SqlCeCommand
    Dim dr As SqlCeDataReader = Nothing

    Try
      cmd = CE_Command("select config_key, config_value from ce_system_config where config_key = ?")
      cmd.Parameters.Add(New SqlCeParameter("config_key", InKey))
      dr = cmd.ExecuteReader()
      If dr.Read() Then
        Row(1) = dr("config_value").ToString
      End If
    Catch ex As Exception
    End Try
    If dr IsNot Nothing Then dr.Close()

    Return Row
  End Function

  ''' <summary>
  ''' Stores the setting, adding it when it is not on file yet.
  ''' </summary>
  Public Sub CE_SYSTEM_CONFIG_UpdateValue(ByVal InKey As String, ByVal InValue As String)
    Dim cmd As SqlCeCommand

    Try
      cmd = CE_Command("update ce_system_config set config_value = ? where config_key = ?")
      cmd.Parameters.Add(New SqlCeParameter("config_value", InValue))
      cmd.Parameters.Add(New SqlCeParameter("config_key", InKey))
      If cmd.ExecuteNonQuery() <= 0 Then
        cmd.CommandText = "insert into ce_system_config (config_value, config_key) values (?, ?)"
        cmd.ExecuteNonQuery()
      End If
    Catch ex As Exception
    End Try
  End Sub

  Public Function CE_USER_CONFIG_ReadOne(ByVal InUserID As String, ByVal InKey As String) As String
    Dim Value As String = ""
    Dim cmd As SqlCeCommand
    Dim dr As SqlCeDataReader = Nothing

    Try
      cmd = CE_Command("select config_value from ce_user_config where user_id = ? and config_key = ?")
      cmd.Parameters.Add(New SqlCeParameter("user_id", InUserID))
      cmd.Parameters.Add(New SqlCeParameter("config_key", InKey))
      dr = cmd.ExecuteReader()
      If dr.Read() Then
        Value = dr("config_value").ToString
      End If
    Catch ex As Exception
    End Try
    If dr IsNot Nothing Then dr.Close()

    Return Value
  End Function

  ''' <summary>
  ''' Stores the user's setting, adding it when it is not on file yet.
  ''' </summary>
  Public Sub CE_USER_CONFIG_UpdateValue(ByVal InUserID As String, ByVal InKey As String, ByVal InValue As String)
    Dim cmd As SqlCeCommand

    Try
      cmd = CE_Command("update ce_user_config set config_value = ? where user_id = ? and config_key = ?")
      cmd.Parameters.Add(New SqlCeParameter("config_value", InValue))
      cmd.Parameters.Add(New SqlCeParameter("user_id", InUserID))
      cmd.Parameters.Add(New SqlCeParameter("config_key", InKey))
      If cmd.ExecuteNonQuery() <= 0 Then
        cmd.CommandText = "insert into ce_user_config (config_value, user_id, config_key) values (?, ?, ?)"
        cmd.ExecuteNonQuery()
      End If
    Catch ex As Exception
    End Try
  End Sub

  Public Function CE_TABLE_EXISTS(ByVal InTableName As String) As Boolean
    Dim cmd As SqlCeCommand

    Try
      cmd = CE_Command("select count(*) from information_schema.tables where table_name = ?")
      cmd.Parameters.Add(New SqlCeParameter("table_name", InTableName))
      Return CInt(cmd.ExecuteScalar()) > 0
    Catch ex As Exception
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Runs a statement and returns the number of rows it touched, or -1 when it fails.
  ''' </summary>
  Public Function CE_EXEC_SQL(ByVal InSQL As String) As Integer
    Try
      Return CE_Command(InSQL).ExecuteNonQuery()
    Catch ex As Exception
      Return -1
    End Try
  End Function

  ''' <summary>
  ''' Deletes the row with the given row_id; True when a row was deleted.
  ''' </summary>
  Public Function CE_DELETE_ROW(ByVal InTableName As String, ByVal InRowID As String) As Boolean
    Dim cmd As SqlCeCommand

    Try
      cmd = CE_Command("delete from " & InTableName & " where row_id = ?")
      cmd.Parameters.Add(New SqlCeParameter("row_id", InRowID))
      Return cmd.ExecuteNonQuery() > 0
    Catch ex As Exception
      Return False
    End Try
  End Function

  ''' <summary>
  ''' The list of saved SQL Server connections shown by the connections popup.
  ''' </summary>
  Public Function CE_DB_CONNECTION_CreateTable() As Boolean
    Return CE_EXEC_SQL("create table ce_db_connection (" & _
                       "row_id int identity(1,1) primary key, " & _
                       "db_server nvarchar(100), " & _
                       "db_database nvarchar(100), " & _
                       "db_user_id nvarchar(100), " & _
                       "db_pwd_encrypted nvarchar(100), " & _
                       "db_tcp_port int, " & _
                       "db_connect_timeout int)") >= 0
  End Function

  ''' <summary>
  ''' The field labels copied from the server by CE_FIELD_LABEL_RefreshTable.
  ''' </summary>
  Public Function CE_FIELD_LABEL_CreateTable() As Boolean
    Return CE_EXEC_SQL("create table ce_field_label (" & _
                       "language nvarchar(50), " & _
                       "org_name nvarchar(50), " & _
                       "ud_name nvarchar(50))") >= 0
  End Function

  ''' <summary>
  ''' Loads the labels of InLanguage for ML_Text, replacing those loaded before.
  ''' </summary>
  Public Sub CE_FIELD_LABEL_ReadTable(ByVal InLanguage As String)
    Dim cmd As SqlCeCommand
    Dim dr As SqlCeDataReader = Nothing

    ML_ClearLabels()
    Try
      cmd = CE_Command("select org_name, ud_name from ce_field_label where language = ?")
      cmd.Parameters.Add(New SqlCeParameter("language", InLanguage))
      dr = cmd.ExecuteReader()
      While dr.Read()
        ML_AddLabel(dr("org_name").ToString, dr("ud_name").ToString)
      End While
    Catch ex As Exception
    End Try
    If dr IsNot Nothing Then dr.Close()
  End Sub

End Module
