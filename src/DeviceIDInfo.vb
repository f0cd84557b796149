Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The identity of this device for the device registry: a code made from the machine name, the
''' same on every start of the same machine.
''' </summary>
Public Class DeviceIDInfo

  Public Shared Function GetDeviceID() As String
    Dim sb As New StringBuilder
    Dim Hash() As Byte
    Using Sha As SHA1 = SHA1.Create()
      Hash = Sha.ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName.ToUpperInvariant))
    End Using
    For i As Integer = 0 To 7
      sb.Append(Hash(i).ToString("X2"))
    Next
    Return sb.ToString
  End Function

End Class
