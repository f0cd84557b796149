' Stand-in for System.Data.SqlServerCe.SqlCeCommand. It takes the SQL as SQL Server CE does and
' hands it to SQLite: "delete <table>" without FROM, "insert <table> (...)" without INTO,
' INFORMATION_SCHEMA.TABLES, "int identity(1,1) primary key" columns, "?" parameters matched
' in order and "@name" parameters by name.
Imports System.Data
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

  Public NotInheritable Class SqlCeCommand

    Private m_CommandText As String = ""
    Private m_Connection As SqlCeConnection = Nothing
    Private m_Parameters As New SqlCeParameterCollection

    ' SQL Server CE's catalogue view of the tables, made from SQLite's.
    Private Const INFORMATION_SCHEMA_TABLES As String = _
      "(select name collate nocase as TABLE_NAME, 'TABLE' as TABLE_TYPE from sqlite_master where type = 'table')"

    Public Sub New(ByVal InCommandText As String, ByVal InConnection As SqlCeConnection)
      m_CommandText = InCommandText
      m_Connection = InConnection
    End Sub

    Public Property CommandText() As String
      Get
        Return m_CommandText
      End Get
      Set(ByVal value As String)
        m_CommandText = value
      End Set
    End Property

    Public Property Connection() As SqlCeConnection
      Get
        Return m_Connection
      End Get
      Set(ByVal value As SqlCeConnection)
        m_Connection = value
      End Set
    End Property

    Public ReadOnly Property Parameters() As SqlCeParameterCollection
      Get
        Return m_Parameters
      End Get
    End Property

    Public Function ExecuteNonQuery() As Integer
      Try
        Using oCommand As SqliteCommand = MakeCommand()
          Return oCommand.ExecuteNonQuery()
        End Using
      Catch ex As SqliteException
        Throw New SqlCeException(ex.Message, ex)
      End Try
    End Function

    Public Function ExecuteReader() As SqlCeDataReader
      Dim oCommand As SqliteCommand = MakeCommand()
      Try
        Return New SqlCeDataReader(oCommand, oCommand.ExecuteReader())
      Catch ex As SqliteException
        oCommand.Dispose()
        Throw New SqlCeException(ex.Message, ex)
      End Try
    End Function

    Public Function ExecuteScalar() As Object
      Try
        Using oCommand As SqliteCommand = MakeCommand()
          Return oCommand.ExecuteScalar()
        End Using
      Catch ex As SqliteException
        Throw New SqlCeException(ex.Message, ex)
      End Try
    End Function

    ' The SQLite command for CommandText, with the parameters bound.
    Private Function MakeCommand() As SqliteCommand
      If m_Connection Is Nothing Then Throw New InvalidOperationException("ExecuteNonQuery: Connection property has not been initialized.")
      Dim oCommand As SqliteCommand = m_Connection.Inner.CreateCommand()
      Dim oValues As New List(Of Object)
      oCommand.CommandText = TranslateSql(m_CommandText, oValues)
      For i As Integer = 0 To oValues.Count - 1
        Dim oParameter As New SqliteParameter("@p" & i.ToString)
        oParameter.Value = IIf(oValues(i) Is Nothing, DBNull.Value, oValues(i))
        oCommand.Parameters.Add(oParameter)
      Next
      Return oCommand
    End Function

    ' Rewrites SQL Server CE's SQL for SQLite. Outside quoted text, each "?" becomes the next of
    ' the parameters in order and each "@name" the parameter of that name; OutValues gets their
    ' values as @p0, @p1, ...
    Private Function TranslateSql(ByVal InSql As String, ByVal OutValues As List(Of Object)) As String
      Dim sb As New StringBuilder
      Dim iPositional As Integer = 0
      Dim i As Integer = 0
      Dim sSql As String = If(InSql, "")
      While i < sSql.Length
        Dim c As Char = sSql(i)
        If c = "'"c OrElse c = """"c OrElse c = "["c Then
          ' quoted text or name: copied as it is, up to its closing quote
          Dim cClose As Char = If(c = "["c, "]"c, c)
          Dim iEnd As Integer = sSql.IndexOf(cClose, i + 1)
          If iEnd < 0 Then iEnd = sSql.Length - 1
          sb.Append(sSql, i, iEnd - i + 1)
          i = iEnd + 1
        ElseIf c = "?"c Then
          If iPositional >= m_Parameters.Count Then
            Throw New SqlCeException("A parameter is missing. [ Parameter ordinal = " & (iPositional + 1).ToString & " ]")
          End If
          sb.Append("@p" & OutValues.Count.ToString)
          OutValues.Add(m_Parameters(iPositional).Value)
          iPositional += 1
          i += 1
        ElseIf c = "@"c AndAlso i + 1 < sSql.Length AndAlso (Char.IsLetter(sSql(i + 1)) OrElse sSql(i + 1) = "_"c) Then
          Dim iEnd As Integer = i + 1
          While iEnd < sSql.Length AndAlso (Char.IsLetterOrDigit(sSql(iEnd)) OrElse sSql(iEnd) = "_"c)
            iEnd += 1
          End While
          Dim sName As String = sSql.Substring(i, iEnd - i)
          Dim iIndex As Integer = m_Parameters.IndexOf(sName)
          If iIndex < 0 Then
            Throw New SqlCeException("A parameter is missing. [ Parameter name = " & sName & " ]")
          End If
          sb.Append("@p" & OutValues.Count.ToString)
          OutValues.Add(m_Parameters(iIndex).Value)
          i = iEnd
        Else
          ' plain SQL up to the next quote or parameter
          Dim iEnd As Integer = sSql.IndexOfAny(New Char() {"'"c, """"c, "["c, "?"c, "@"c}, i + 1)
          If iEnd < 0 Then iEnd = sSql.Length
          sb.Append(TranslatePlain(sSql.Substring(i, iEnd - i), sb.Length = 0))
          i = iEnd
        End If
      End While
      Return sb.ToString
    End Function

    ' SQL Server CE's forms in a stretch of SQL outside quotes.
    Private Shared Function TranslatePlain(ByVal InSql As String, ByVal AtStart As Boolean) As String
      Dim sSql As String = InSql
      If AtStart Then
        sSql = Regex.Replace(sSql, "^(\s*delete)\s+(?!from\b)", "$1 from ", RegexOptions.IgnoreCase)
        sSql = Regex.Replace(sSql, "^(\s*insert)\s+(?!into\b)", "$1 into ", RegexOptions.IgnoreCase)
      End If
      sSql = Regex.Replace(sSql, "\binformation_schema\.tables\b", INFORMATION_SCHEMA_TABLES, RegexOptions.IgnoreCase)
      ' an identity key numbers its rows itself
      sSql = Regex.Replace(sSql, "\bint\s+identity\s*\(\s*\d+\s*,\s*\d+\s*\)(\s+not\s+null)?\s+primary\s+key\b", "integer primary key autoincrement", RegexOptions.IgnoreCase)
      Return sSql
    End Function

  End Class

End Namespace
