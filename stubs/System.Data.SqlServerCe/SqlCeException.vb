' Stand-in for System.Data.SqlServerCe.SqlCeException: the error SQL Server CE raises; here it
' carries the SQLite error of the statement.
Namespace System.Data.SqlServerCe

  Public Class SqlCeException
    Inherits System.Data.Common.DbException

    Public Sub New(ByVal InMessage As String)
      MyBase.New(InMessage)
    End Sub

    Public Sub New(ByVal InMessage As String, ByVal InInnerException As Exception)
      MyBase.New(InMessage, InInnerException)
    End Sub

  End Class

End Namespace
