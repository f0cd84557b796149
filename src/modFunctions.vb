Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Conversions that never fail on database and screen values: NULL, blank or invalid give 0,
''' "" or the empty date 1/1/1900. Dates on screen follow the user's DateFormat.
''' </summary>
Module modFunctions

  ' The date that stands for "no date"
  Private ReadOnly NO_DATE As Date = #1/1/1900#

  Private Function IsBlank(ByVal InValue As Object) As Boolean
    Return InValue Is Nothing OrElse IsDBNull(InValue) OrElse InValue.ToString.Trim = ""
  End Function

  Public Function CDbl2(ByVal InValue As Object) As Double
    Dim Result As Double = 0
    If IsBlank(InValue) Then Return 0
    If TypeOf InValue Is String Then
      If Double.TryParse(CStr(InValue), NumberStyles.Any, CultureInfo.CurrentCulture, Result) Then Return Result
      If Double.TryParse(CStr(InValue), NumberStyles.Any, CultureInfo.InvariantCulture, Result) Then Return Result
      Return 0
    End If
    Try
      Return CDbl(InValue)
    Catch ex As Exception
      Return 0
    End Try
  End Function

  Public Function CInt2(ByVal InValue As Object) As Integer
    Return CInt(CDbl2(InValue))
  End Function

  Public Function DBDouble(ByVal InValue As Object) As Double
    Return CDbl2(InValue)
  End Function

  Public Function DBSingle(ByVal InValue As Object) As Single
    Return CSng(CDbl2(InValue))
  End Function

  Public Function DBInt(ByVal InValue As Object) As Integer
    Return CInt2(InValue)
  End Function

  Public Function DBLong(ByVal InValue As Object) As Long
    Return CLng(CDbl2(InValue))
  End Function

  ''' <summary>
  ''' A date from the database or from a list-view cell (in the user's date format).
  ''' </summary>
  Public Function DBDate(ByVal InValue As Object) As Date
    If IsBlank(InValue) Then Return NO_DATE
    If TypeOf InValue Is Date Then Return CDate(InValue)
    Return DBDateFromText(InValue.ToString, g_UserProfile.DateFormat)
  End Function

  ''' <summary>
  ''' Reads a date typed in InDateFormat (e.g. "dd.MM.yyyy"); blank or invalid text is 1/1/1900.
  ''' </summary>
  Public Function DBDateFromText(ByVal InText As String, ByVal InDateFormat As String) As Date
    Dim Result As Date
    If InText Is Nothing OrElse InText.Trim = "" Then Return NO_DATE
    If InDateFormat <> "" AndAlso Date.TryParseExact(InText.Trim, InDateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, Result) Then
      Return Result
    End If
    If Date.TryParse(InText.Trim, Result) Then Return Result
    Return NO_DATE
  End Function

  ''' <summary>
  ''' A date as text in InDateFormat; the empty date 1/1/1900 (or NULL) gives "".
  ''' </summary>
  Public Function TextDate(ByVal InDate As Object, ByVal InDateFormat As String) As String
    Dim Value As Date
    If IsBlank(InDate) Then Return ""
    If TypeOf InDate Is Date Then
      Value = CDate(InDate)
    Else
      Value = DBDateFromText(InDate.ToString, InDateFormat)
    End If
    If Value.Date = NO_DATE Or Value = Date.MinValue Then Return ""
    If InDateFormat = "" Then InDateFormat = "yyyy-MM-dd"
    Return Value.ToString(InDateFormat, CultureInfo.InvariantCulture)
  End Function

  Public Function IsValidNumeric(ByVal InText As String) As Boolean
    Dim Result As Double
    If InText Is Nothing OrElse InText.Trim = "" Then Return False
    Return Double.TryParse(InText.Trim, NumberStyles.Number, CultureInfo.CurrentCulture, Result)
  End Function

  Public Function DecimalValue(ByVal InText As String) As Decimal
    Dim Result As Decimal
    If InText Is Nothing Then Return 0
    If Decimal.TryParse(InText.Trim, NumberStyles.Number, CultureInfo.CurrentCulture, Result) Then Return Result
    Return 0
  End Function

  ''' <summary>
  ''' The text as a quoted SQL string literal.
  ''' </summary>
  Public Function SingleQuote(ByVal InText As String) As String
    If InText Is Nothing Then InText = ""
    Return "'" & InText.Replace("'", "''") & "'"
  End Function

  ' Key of SimpleEncrypt/SimpleDecrypt
  Private Const SIMPLE_KEY As String = "WMSRF3"

  ''' <summary>
  ''' Hides a stored password: each character is mixed with the key and written as four hex
  ''' digits. SimpleDecrypt gives the text back.
  ''' </summary>
  Public Function SimpleEncrypt(ByVal InText As String) As String
    Dim sb As New StringBuilder
    If InText Is Nothing Then Return ""
    For i As Integer = 0 To InText.Length - 1
      Dim Code As Integer = AscW(InText(i)) Xor AscW(SIMPLE_KEY(i Mod SIMPLE_KEY.Length)) Xor ((i * 37) And &HFF)
      sb.Append(Code.ToString("X4"))
    Next
    Return sb.ToString
  End Function

  Public Function SimpleDecrypt(ByVal InText As String) As String
    Dim sb As New StringBuilder
    Dim Code As Integer
    If InText Is Nothing Then Return ""
    For i As Integer = 0 To InText.Length \ 4 - 1
      If Not Integer.TryParse(InText.Substring(i * 4, 4), NumberStyles.HexNumber, CultureInfo.InvariantCulture, Code) Then Return ""
      Code = Code Xor AscW(SIMPLE_KEY(i Mod SIMPLE_KEY.Length)) Xor ((i * 37) And &HFF)
      sb.Append(ChrW(Code))
    Next
    Return sb.ToString
  End Function

  ''' <summary>
  ''' The password code sent to rf3_check_user_password: a one-way SHA-256 code of the user ID and
  ''' the password, as 64 upper-case hex digits. The password itself never leaves the device.
  ''' </summary>
  Public Function Cipher_Code(ByVal InUserID As String, ByVal InPassword As String) As String
    Dim sb As New StringBuilder
    Dim Hash() As Byte
    Using Sha As SHA256 = SHA256.Create()
      Hash = Sha.ComputeHash(Encoding.UTF8.GetBytes(InUserID & ":" & InPassword))
    End Using
    For Each b As Byte In Hash
      sb.Append(b.ToString("X2"))
    Next
    Return sb.ToString
  End Function

End Module
