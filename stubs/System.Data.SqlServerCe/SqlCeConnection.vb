' Stand-in for System.Data.SqlServerCe.SqlCeConnection (SQL Server CE, the device's local
' database). The .SDF file is an SQLite file here, opened through Mono.Data.Sqlite.
Imports System.Data
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

  Public NotInheritable Class SqlCeConnection

    Private m_DataSource As String = ""
    Private m_Connection As SqliteConnection = Nothing

    ''' <summary>InConnectionString in SQL Server CE's form: "Data Source=path[;...]".</summary>
    Public Sub New(ByVal InConnectionString As String)
      Dim oBuilder As New Common.DbConnectionStringBuilder
      oBuilder.ConnectionString = InConnectionString
      Dim oValue As Object = Nothing
      If oBuilder.TryGetValue("Data Source", oValue) AndAlso oValue IsNot Nothing Then
        ' The program names its files with Windows back slashes.
        m_DataSource = oValue.ToString.Replace("\"c, IO.Path.DirectorySeparatorChar)
      End If
    End Sub

    Public ReadOnly Property State() As ConnectionState
      Get
        If m_Connection Is Nothing Then Return ConnectionState.Closed
        Return m_Connection.State
      End Get
    End Property

    ''' <summary>Opens the database file; as SQL Server CE, a missing file is an error.</summary>
    Public Sub Open()
      If m_Connection IsNot Nothing AndAlso m_Connection.State = ConnectionState.Open Then
        Throw New InvalidOperationException("The connection is already open.")
      End If
      If m_DataSource = "" OrElse Not IO.File.Exists(m_DataSource) Then
        Throw New SqlCeException("The database file cannot be found. Check the path to the database. [ Data Source = " & m_DataSource & " ]")
      End If
      Try
        m_Connection = New SqliteConnection("Data Source=" & m_DataSource & ";Version=3;FailIfMissing=True")
        m_Connection.Open()
      Catch ex As SqliteException
        m_Connection = Nothing
        Throw New SqlCeException(ex.Message, ex)
      End Try
    End Sub

    Public Sub Close()
      If m_Connection IsNot Nothing Then
        m_Connection.Close()
        m_Connection.Dispose()
        m_Connection = Nothing
      End If
    End Sub

    Public Function CreateCommand() As SqlCeCommand
      Return New SqlCeCommand("", Me)
    End Function

    ' The open SQLite connection that commands run on.
    Friend ReadOnly Property Inner() As SqliteConnection
      Get
        If m_Connection Is Nothing OrElse m_Connection.State <> ConnectionState.Open Then
          Throw New InvalidOperationException("The connection is not open.")
        End If
        Return m_Connection
      End Get
    End Property

  End Class

End Namespace
