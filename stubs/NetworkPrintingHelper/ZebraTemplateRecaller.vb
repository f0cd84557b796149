' Stand-in for NetworkPrintingHelper, the library that prints labels on a Zebra printer over the
' network. A printer is a device: this sends the label as ZPL to ip:port over TCP and waits for
' nothing back.
Imports System.Net.Sockets
Imports System.Text

Namespace NetworkPrintingHelper

  ''' <summary>
  ''' Prints a label format stored on the printer (E:&lt;template&gt;.ZPL) with its variable fields
  ''' filled: InFields(0) goes to field ^FN1, InFields(1) to ^FN2, and so on.
  ''' </summary>
  Public Class ZebraTemplateRecaller

    Public Sub SendPrint(ByVal InPrinterIP As String, ByVal InPrinterPort As Integer, ByVal InTemplate As String, _
                         ByVal InFields() As String, ByVal InNoOfCopies As Integer)
      Dim sb As New StringBuilder
      sb.Append("^XA" & vbCrLf)
      ' field data is sent as UTF-8
      sb.Append("^CI28" & vbCrLf)
      sb.Append("^XFE:" & InTemplate & ".ZPL^FS" & vbCrLf)
      If InFields IsNot Nothing Then
        For i As Integer = 0 To InFields.Length - 1
          sb.Append("^FN" & (i + 1).ToString & "^FD" & If(InFields(i), "") & "^FS" & vbCrLf)
        Next
      End If
      sb.Append("^PQ" & InNoOfCopies.ToString & vbCrLf)
      sb.Append("^XZ" & vbCrLf)

      Dim bData() As Byte = Encoding.UTF8.GetBytes(sb.ToString)
      Using oClient As New TcpClient()
        oClient.Connect(InPrinterIP, InPrinterPort)
        Using oStream As NetworkStream = oClient.GetStream()
          oStream.Write(bData, 0, bData.Length)
          oStream.Flush()
        End Using
      End Using
    End Sub

  End Class

End Namespace
