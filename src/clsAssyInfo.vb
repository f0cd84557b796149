Imports System.Reflection

''' <summary>
''' Version, company and copyright of the program, from its assembly attributes.
''' </summary>
Public Class clsAssyInfo

  ''' <summary>
  ''' "major.minor.build.revision", or "major.minor" when InFull is False.
  ''' </summary>
  Public Shared Function Version(Optional ByVal InFull As Boolean = True) As String
    Dim v As System.Version = GetType(clsAssyInfo).Assembly.GetName.Version
    If InFull Then Return v.ToString
    Return v.Major & "." & v.Minor
  End Function

  Public Shared ReadOnly Property Company() As String
    Get
      Dim a As AssemblyCompanyAttribute = CType(Attribute.GetCustomAttribute(GetType(clsAssyInfo).Assembly, GetType(AssemblyCompanyAttribute)), AssemblyCompanyAttribute)
      If a Is Nothing Then Return ""
      Return a.Company
    End Get
  End Property

  Public Shared ReadOnly Property Copyright() As String
    Get
      Dim a As AssemblyCopyrightAttribute = CType(Attribute.GetCustomAttribute(GetType(clsAssyInfo).Assembly, GetType(AssemblyCopyrightAttribute)), AssemblyCopyrightAttribute)
      If a Is Nothing Then Return ""
      Return a.Copyright
    End Get
  End Property

End Class
