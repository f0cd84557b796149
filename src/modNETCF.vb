Imports System.IO
Imports System.Reflection

''' <summary>
''' The directory of the running assembly's CodeBase is the base for local files such as WMSCE.SDF
''' and the Sounds folder.
''' </summary>
Module modNETCF

  '************************************************
  ' Purpose: Returns the path to the application
  '          directory.
  '************************************************
  Public Function GetAppPath() As String
    ' Name of the executing assembly; CodeBase is a file:// URI
    Return System.IO.Path.GetDirectoryName(New Uri(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase.ToString).LocalPath)
  End Function

End Module
