Imports System.Data.SqlServerCe

''' <summary>
''' The device's local SQLCE database (WMSCE.SDF), which holds every setting. Connection stays
''' Nothing when Connect could not open the file. Disconnect only closes the connection, so the
''' helpers that find it closed open it again.
''' </summary>
Public Class SQLCEDatabase

  Private m_DBDirName As String = ""
  Private m_DBFileName As String = ""
  Private m_Connection As SqlCeConnection = Nothing

  Public Property DBDirName() As String
    Get
      Return m_DBDirName
    End Get
    Set(ByVal Value As String)
      m_DBDirName = Value
    End Set
  End Property

  Public Property DBFileName() As String
    Get
      Return m_DBFileName
    End Get
    Set(ByVal Value As String)
      m_DBFileName = Value
    End Set
  End Property

  ''' <summary>
  ''' Full path of the database file.
  ''' </summary>
  Public ReadOnly Property DBFile() As String
    Get
      If m_DBDirName = "" Then Return m_DBFileName
      If m_DBDirName.EndsWith("\") Or m_DBDirName.EndsWith("/") Then Return m_DBDirName & m_DBFileName
      Return m_DBDirName & "\" & m_DBFileName
    End Get
  End Property

  Public ReadOnly Property Connection() As SqlCeConnection
    Get
      Return m_Connection
    End Get
  End Property

  Public Sub Connect()
    Dim oConnection As SqlCeConnection

    Disconnect()
    oConnection = New SqlCeConnection("Data Source=" & DBFile)
    Try
      oConnection.Open()
      m_Connection = oConnection
    Catch ex As Exception
      m_Connection = Nothing
    End Try
  End Sub

  Public Sub Disconnect()
    If m_Connection IsNot Nothing Then
      If m_Connection.State <> ConnectionState.Closed Then
        m_Connection.Close()
      End If
    End If
  End Sub

  ''' <summary>
  ''' The connection, opened again when it was closed (for example after the login form
  ''' disconnected it). Nothing when the database was never connected.
  ''' </summary>
  Public Function OpenConnection() As SqlCeConnection
    If m_Connection Is Nothing Then
      Connect()
    ElseIf m_Connection.State = ConnectionState.Closed Then
      m_Connection.Open()
    End If
    Return m_Connection
  End Function

End Class
