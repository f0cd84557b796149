''' <summary>
''' Check digits of scanned item and serial numbers. The check digit is the last character, or the
''' first when InTransposed. Types: "MOD11" (weights 2-7 from the right, 10 written as X),
''' "LUHN", otherwise "MOD10" as in GS1 (weights 3 and 1 from the right).
''' </summary>
Public Class clsCheckdigit

  ''' <summary>
  ''' True when the number's check digit is right; the number is then given back without it.
  ''' </summary>
  Public Shared Function VerifyCheckdigit(ByRef InNumber As String, ByVal InType As String, ByVal InTransposed As Boolean) As Boolean
    Dim Body As String
    Dim Digit As String

    If InNumber Is Nothing OrElse InNumber.Length < 2 Then Return False
    If InTransposed Then
      Digit = InNumber.Substring(0, 1)
      Body = InNumber.Substring(1)
    Else
      Digit = InNumber.Substring(InNumber.Length - 1)
      Body = InNumber.Substring(0, InNumber.Length - 1)
    End If

    If String.Compare(CalcCheckdigit(Body, InType), Digit, True) <> 0 Then Return False
    InNumber = Body
    Return True
  End Function

  ' "" when the number holds a character that is no digit
  Private Shared Function CalcCheckdigit(ByVal InBody As String, ByVal InType As String) As String
    Dim Sum As Integer = 0
    Dim n As Integer

    For i As Integer = 0 To InBody.Length - 1
      If Not Char.IsDigit(InBody(InBody.Length - 1 - i)) Then Return ""
    Next

    Select Case UCase(If(InType, "")).Trim
      Case "MOD11"
        For i As Integer = 0 To InBody.Length - 1
          Sum += CInt(InBody(InBody.Length - 1 - i).ToString) * (2 + (i Mod 6))
        Next
        n = (11 - (Sum Mod 11)) Mod 11
        If n = 10 Then Return "X"
        Return n.ToString
      Case "LUHN"
        For i As Integer = 0 To InBody.Length - 1
          n = CInt(InBody(InBody.Length - 1 - i).ToString)
          If i Mod 2 = 0 Then
            n = n * 2
            If n > 9 Then n -= 9
          End If
          Sum += n
        Next
        Return ((10 - (Sum Mod 10)) Mod 10).ToString
      Case Else
        For i As Integer = 0 To InBody.Length - 1
          n = CInt(InBody(InBody.Length - 1 - i).ToString)
          If i Mod 2 = 0 Then n = n * 3
          Sum += n
        Next
        Return ((10 - (Sum Mod 10)) Mod 10).ToString
    End Select
  End Function

End Class
