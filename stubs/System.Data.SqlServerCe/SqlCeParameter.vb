' Stand-in for System.Data.SqlServerCe.SqlCeParameter and SqlCeParameterCollection: the values of
' a command's "?" (in order) and "@name" parameters.
Imports System.Data

Namespace System.Data.SqlServerCe

  Public NotInheritable Class SqlCeParameter

    Private m_ParameterName As String = ""
    Private m_Value As Object = DBNull.Value

    Public Sub New(ByVal InName As String, ByVal InValue As Object)
      m_ParameterName = InName
      m_Value = InValue
    End Sub

    ' SQLite takes any value in any column, so type and size are not needed.
    Public Sub New(ByVal InName As String, ByVal InType As SqlDbType, ByVal InSize As Integer)
      ' The type and size are dropped and there are no SqlDbType or Size properties, unlike
      ' SqlCeParameter, and Value stays DBNull until it is set.
      m_ParameterName = InName
    End Sub

    Public ReadOnly Property ParameterName() As String
      Get
        Return m_ParameterName
      End Get
    End Property

    Public Property Value() As Object
      Get
        Return m_Value
      End Get
      Set(ByVal value As Object)
        m_Value = value
      End Set
    End Property

  End Class

  ''' <summary>
  ''' Only Add, Count, IndexOf and the two indexers exist; the real collection also has
  ''' AddWithValue, Clear and Remove.
  ''' </summary>
  Public NotInheritable Class SqlCeParameterCollection

    Private m_List As New List(Of SqlCeParameter)

    Public Function Add(ByVal InParameter As SqlCeParameter) As SqlCeParameter
      m_List.Add(InParameter)
      Return InParameter
    End Function

    Public ReadOnly Property Count() As Integer
      Get
        Return m_List.Count
      End Get
    End Property

    Default Public ReadOnly Property Item(ByVal InIndex As Integer) As SqlCeParameter
      Get
        Return m_List(InIndex)
      End Get
    End Property

    ''' <summary>The parameter of that name, with or without its leading "@".</summary>
    Default Public ReadOnly Property Item(ByVal InName As String) As SqlCeParameter
      Get
        Dim iIndex As Integer = IndexOf(InName)
        If iIndex < 0 Then Throw New IndexOutOfRangeException("An SqlCeParameter with ParameterName '" & InName & "' is not contained by this SqlCeParameterCollection.")
        Return m_List(iIndex)
      End Get
    End Property

    Public Function IndexOf(ByVal InName As String) As Integer
      Dim sName As String = BareName(InName)
      For i As Integer = 0 To m_List.Count - 1
        If String.Compare(BareName(m_List(i).ParameterName), sName, StringComparison.OrdinalIgnoreCase) = 0 Then Return i
      Next
      Return -1
    End Function

    Private Shared Function BareName(ByVal InName As String) As String
      If InName Is Nothing Then Return ""
      Return InName.TrimStart("@"c, ":"c, "$"c)
    End Function

  End Class

End Namespace
