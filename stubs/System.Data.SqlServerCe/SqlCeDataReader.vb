' Stand-in for System.Data.SqlServerCe.SqlCeDataReader: the rows of a query, read forward.
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

  ''' <summary>
  ''' Unlike SqlCeDataReader, this reader has no Dispose and no typed getters.
  ''' </summary>
  Public NotInheritable Class SqlCeDataReader

    Private m_Command As SqliteCommand
    Private m_Reader As SqliteDataReader

    Friend Sub New(ByVal InCommand As SqliteCommand, ByVal InReader As SqliteDataReader)
      m_Command = InCommand
      m_Reader = InReader
    End Sub

    Public Function Read() As Boolean
      Try
        Return m_Reader.Read()
      Catch ex As SqliteException
        Throw New SqlCeException(ex.Message, ex)
      End Try
    End Function

    Default Public ReadOnly Property Item(ByVal InName As String) As Object
      Get
        Return m_Reader(InName)
      End Get
    End Property

    Public Sub Close()
      If m_Reader IsNot Nothing Then
        m_Reader.Close()
        m_Command.Dispose()
        m_Reader = Nothing
      End If
    End Sub

  End Class

End Namespace
