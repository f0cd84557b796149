' Stand-in for System.Data.SqlServerCe.SqlCeDataReader: the rows of a query, read forward.
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

  Public NotInheritable Class SqlCeDataReader
    Implements IDisposable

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

    Default Public ReadOnly Property Item(ByVal InIndex As Integer) As Object
      Get
        Return m_Reader(InIndex)
      End Get
    End Property

    Public ReadOnly Property FieldCount() As Integer
      Get
        Return m_Reader.FieldCount
      End Get
    End Property

    Public Function IsDBNull(ByVal InIndex As Integer) As Boolean
      Return m_Reader.IsDBNull(InIndex)
    End Function

    Public Function GetString(ByVal InIndex As Integer) As String
      Return m_Reader.GetValue(InIndex).ToString
    End Function

    Public Sub Close()
      If m_Reader IsNot Nothing Then
        m_Reader.Close()
        m_Command.Dispose()
        m_Reader = Nothing
      End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
      Close()
    End Sub

  End Class

End Namespace
