Imports System.Data.SqlClient

''' <summary>
''' The site's SQL Server database. Every stored procedure runs on the one shared SQL2KConnection.
''' A failed Connect leaves the connection closed rather than raising, so callers test its State.
''' A blank TCP port means 1433 and a blank connect timeout 10 seconds.
''' </summary>
Public Class SQL2KDatabase

  Private m_SQLServer As String = ""
  Private m_SQLDatabase As String = ""
  Private m_SQLUserID As String = ""
  Private m_SQLPassword As String = ""
  Private m_SQLTCPPort As String = ""
  Private m_SQLConnectTimeout As String = ""
  Private m_SQL2KConnection As New SqlConnection

  Public Property SQLServer() As String
    Get
      Return m_SQLServer
    End Get
    Set(ByVal Value As String)
      m_SQLServer = Value
    End Set
  End Property

  Public Property SQLDatabase() As String
    Get
      Return m_SQLDatabase
    End Get
    Set(ByVal Value As String)
      m_SQLDatabase = Value
    End Set
  End Property

  Public Property SQLUserID() As String
    Get
      Return m_SQLUserID
    End Get
    Set(ByVal Value As String)
      m_SQLUserID = Value
    End Set
  End Property

  Public Property SQLPassword() As String
    Get
      Return m_SQLPassword
    End Get
    Set(ByVal Value As String)
      m_SQLPassword = Value
    End Set
  End Property

  Public Property SQLTCPPort() As String
    Get
      If IsNumeric(m_SQLTCPPort) Then Return CInt(m_SQLTCPPort).ToString
      Return "1433"
    End Get
    Set(ByVal Value As String)
      m_SQLTCPPort = Value
    End Set
  End Property

  ''' <summary>
  ''' Seconds; also the command timeout of every procedure call.
  ''' </summary>
  Public Property SQLConnectTimeout() As String
    Get
      If IsNumeric(m_SQLConnectTimeout) Then Return CInt(m_SQLConnectTimeout).ToString
      Return "10"
    End Get
    Set(ByVal Value As String)
      m_SQLConnectTimeout = Value
    End Set
  End Property

  Public ReadOnly Property SQL2KConnection() As SqlConnection
    Get
      Return m_SQL2KConnection
    End Get
  End Property

  Public Sub Connect()
    Disconnect()
    Try
      m_SQL2KConnection.ConnectionString = "Data Source=" & m_SQLServer & "," & SQLTCPPort & _
                                           ";Initial Catalog=" & m_SQLDatabase & _
                                           ";User ID=" & m_SQLUserID & _
                                           ";Password=" & m_SQLPassword & _
                                           ";Connect Timeout=" & SQLConnectTimeout
      m_SQL2KConnection.Open()
    Catch ex As Exception
      Try
        m_SQL2KConnection.Close()
      Catch exClose As Exception
      End Try
    End Try
  End Sub

  Public Sub Disconnect()
    If m_SQL2KConnection.State <> ConnectionState.Closed Then
      m_SQL2KConnection.Close()
    End If
  End Sub

End Class
