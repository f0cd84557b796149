Imports System.Globalization

''' <summary>
''' Text box for a date in the format DateFormat: a .NET date format ("yyyy-MM-dd"), one of Visual
''' Basic's named formats ("Short Date", "Long Date") or "" for the short date of the culture.
''' 1 Jan 1900 is the empty date and shows as an empty box. Text that does not read as a date in
''' the format raises DateConversionError (on reading DateValue, and on leaving the box while
''' EnforceValidDate is on); a format that cannot write and read back a date raises
''' DateConfigError. ErrorCode and ErrorMsg tell the last error.
''' </summary>
Public Class DateTextBox
  Inherits CSTextBox

  Public Const ERROR_NONE As Integer = 0
  Public Const ERROR_DATE_CONVERSION As Integer = 1
  Public Const ERROR_DATE_CONFIG As Integer = 2

  Private Shared ReadOnly EMPTY_DATE As Date = New Date(1900, 1, 1)

  Private m_DateFormat As String = ""
  Private m_EnforceValidDate As Boolean
  Private m_ErrorCode As Integer = ERROR_NONE
  Private m_ErrorMsg As String = ""

  Public Event DateConversionError(ByVal sender As Object, ByVal e As System.EventArgs)
  Public Event DateConfigError(ByVal sender As Object, ByVal e As System.EventArgs)

  Public Property DateFormat() As String
    Get
      Return m_DateFormat
    End Get
    Set(ByVal value As String)
      If value Is Nothing Then value = ""
      m_DateFormat = value
      ' The format must write a date that it reads back as the same day.
      Dim dTest As Date = New Date(2001, 12, 31)
      Dim dRead As Date
      Dim bValid As Boolean = False
      Try
        bValid = TryReadDate(FormatDate(dTest), dRead) AndAlso dRead.Date = dTest
      Catch ex As FormatException
        bValid = False
      End Try
      If Not bValid Then
        SetError(ERROR_DATE_CONFIG, "Date Format """ & m_DateFormat & """ is not a valid date format!")
        RaiseEvent DateConfigError(Me, System.EventArgs.Empty)
      End If
    End Set
  End Property

  Public Property EnforceValidDate() As Boolean
    Get
      Return m_EnforceValidDate
    End Get
    Set(ByVal value As Boolean)
      m_EnforceValidDate = value
    End Set
  End Property

  Public ReadOnly Property ErrorCode() As Integer
    Get
      Return m_ErrorCode
    End Get
  End Property

  Public ReadOnly Property ErrorMsg() As String
    Get
      Return m_ErrorMsg
    End Get
  End Property

  ''' <summary>
  ''' The date in the box; 1 Jan 1900 when the box is empty or its text is no date (then
  ''' DateConversionError is raised). Setting it writes the date in DateFormat.
  ''' </summary>
  Public Property DateValue() As Date
    Get
      Dim dValue As Date
      If ConvertText(dValue) Then Return dValue
      RaiseEvent DateConversionError(Me, System.EventArgs.Empty)
      Return EMPTY_DATE
    End Get
    Set(ByVal value As Date)
      If value.Date = EMPTY_DATE OrElse value = Date.MinValue Then
        Me.Text = ""
      Else
        Try
          Me.Text = FormatDate(value)
        Catch ex As FormatException
          SetError(ERROR_DATE_CONFIG, "Date Format """ & m_DateFormat & """ is not a valid date format!")
          RaiseEvent DateConfigError(Me, System.EventArgs.Empty)
        End Try
      End If
    End Set
  End Property

  Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
    If m_EnforceValidDate Then
      Dim dValue As Date
      If Not ConvertText(dValue) Then RaiseEvent DateConversionError(Me, System.EventArgs.Empty)
    End If
    MyBase.OnValidating(e)
  End Sub

  ' Reads the text (escape code removed) as a date; sets the conversion error when it is none.
  Private Function ConvertText(ByRef OutValue As Date) As Boolean
    Dim sText As String = Me.Text2.Trim
    OutValue = EMPTY_DATE
    If sText = "" Then Return True
    If TryReadDate(sText, OutValue) Then Return True
    OutValue = EMPTY_DATE
    SetError(ERROR_DATE_CONVERSION, """" & sText & """ is not a valid date in Date Format """ & DisplayFormat() & """!")
    Return False
  End Function

  Private Function FormatDate(ByVal InDate As Date) As String
    Select Case m_DateFormat
      Case ""
        Return InDate.ToString("d", CultureInfo.CurrentCulture)
      Case Else
        ' Visual Basic's Format knows the named formats as well as the .NET patterns.
        Return Microsoft.VisualBasic.Strings.Format(InDate, m_DateFormat)
    End Select
  End Function

  Private Function TryReadDate(ByVal InText As String, ByRef OutValue As Date) As Boolean
    Dim sPattern As String = PatternOf(m_DateFormat)
    If sPattern = "" Then
      Return Date.TryParse(InText, CultureInfo.CurrentCulture, DateTimeStyles.None, OutValue)
    End If
    Return Date.TryParseExact(InText, sPattern, CultureInfo.CurrentCulture, DateTimeStyles.None, OutValue)
  End Function

  ' The .NET pattern that a DateFormat setting stands for; "" where any date text is read.
  Private Shared Function PatternOf(ByVal InFormat As String) As String
    Select Case InFormat.ToLower
      Case "", "short date"
        Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
      Case "long date"
        Return CultureInfo.CurrentCulture.DateTimeFormat.LongDatePattern
      Case "general date"
        Return ""
      Case Else
        Return InFormat
    End Select
  End Function

  Private Function DisplayFormat() As String
    Return PatternOf(m_DateFormat)
  End Function

  Private Sub SetError(ByVal InCode As Integer, ByVal InMsg As String)
    m_ErrorCode = InCode
    m_ErrorMsg = InMsg
  End Sub

End Class
