''' <summary>
''' Barcode escape codes (AIM symbology identifiers) that a scanner puts in front of the data it
''' sends: "]A0", "]E0", "]I0", "]C0" and, for GS1-128, "]C1". Shared by CSTextBox.Text2 and
''' CSComboBox.Text2; the same rule the program's WMSTextbox.Text2 holds.
''' </summary>
Public NotInheritable Class EscCodeHelper

  ' Each 3-character prefix is followed by "^". The second list only adds the Code 128 prefix "]C1".
  Public Const ESCAPE_CODES_SEQUENCES As String = "]A0^]E0^]I0^]C0^"
  Public Const ESCAPE_CODES_WITH_CODE128 As String = "]A0^]E0^]I0^]C0^]C1^"

  Private Sub New()
  End Sub

  ''' <summary>
  ''' Returns InText without a leading escape code. With AlsoDetectCode128 True, "]C112345" reads as
  ''' "12345"; with False the "]C1" prefix stays for GS1-128 processing.
  ''' </summary>
  Public Shared Function RemoveEscCode(ByVal InText As String, Optional ByVal AlsoDetectCode128 As Boolean = True) As String
    If InText Is Nothing Then Return ""
    ' Text under three characters holds no escape code.
    If InText.Length >= 3 Then
      Dim StartOfString As String = InText.Substring(0, 3)
      Dim EscCodePosition As Integer
      If AlsoDetectCode128 Then
        EscCodePosition = ESCAPE_CODES_WITH_CODE128.IndexOf(StartOfString)
      Else
        EscCodePosition = ESCAPE_CODES_SEQUENCES.IndexOf(StartOfString)
      End If
      ' Any match of the first three characters in the list removes exactly three characters.
      If EscCodePosition >= 0 Then Return InText.Substring(3)
    End If
    Return InText
  End Function

End Class
