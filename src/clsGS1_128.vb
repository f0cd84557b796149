Imports System.Globalization

''' <summary>
''' Reads GS1-128 barcodes: the application identifiers (AI) SSCC 00 (pallet/carton), GTIN 01 and
''' 02 (item), batch/lot 10, production date 11, best-before 15 and expiry 17 (YYMMDD), serial 21
''' and, with Flag37 on, count 37. A barcode is GS1-128 when it starts with GS1Prefix (the
''' symbology identifier of the scanner); without a prefix, when the whole text reads as AIs.
''' Variable-length fields end at FNC1Code (or the GS character) or at the end of the text.
''' The Update* methods write what the last Parse found into the screen's boxes.
''' </summary>
Public Class clsGS1_128

  Private Shared m_ProcessingEnabled As Boolean = False
  Private Shared m_GS1Prefix As String = ""
  Private Shared m_FNC1Code As String = ""
  Private Shared m_Flag37 As Boolean = False

  Private Shared m_IsGS1_128 As Boolean = False
  Private Shared m_Fields As New Dictionary(Of String, String)

  ' AI -> fixed length of its data, or negative: the maximum length of a variable field
  Private Shared ReadOnly m_AILengths As New Dictionary(Of String, Integer) From { _
    {"00", 18}, {"01", 14}, {"02", 14}, {"10", -20}, {"11", 6}, {"15", 6}, {"17", 6}, {"21", -20}, {"37", -8}}

  Public Shared Property ProcessingEnabled() As Boolean
    Get
      Return m_ProcessingEnabled
    End Get
    Set(ByVal Value As Boolean)
      m_ProcessingEnabled = Value
    End Set
  End Property

  Public Shared Property GS1Prefix() As String
    Get
      Return m_GS1Prefix
    End Get
    Set(ByVal Value As String)
      m_GS1Prefix = Value
    End Set
  End Property

  Public Shared Property FNC1Code() As String
    Get
      Return m_FNC1Code
    End Get
    Set(ByVal Value As String)
      m_FNC1Code = Value
    End Set
  End Property

  ''' <summary>
  ''' When on, AI 37 (count of trade items) is read as well.
  ''' </summary>
  Public Shared Property Flag37() As Boolean
    Get
      Return m_Flag37
    End Get
    Set(ByVal Value As Boolean)
      m_Flag37 = Value
    End Set
  End Property

  Public Shared Sub Parse(ByVal InText As String)
    Dim Text As String = If(InText, "")
    Dim HasPrefix As Boolean = False
    Dim Pos As Integer = 0
    Dim Found As New Dictionary(Of String, String)

    m_Fields.Clear()
    m_IsGS1_128 = False

    If m_GS1Prefix <> "" Then
      If Not Text.StartsWith(m_GS1Prefix) Then Exit Sub
      Text = Text.Substring(m_GS1Prefix.Length)
      HasPrefix = True
    End If

    While Pos < Text.Length
      ' a separator between fields
      If m_FNC1Code <> "" AndAlso String.CompareOrdinal(Text, Pos, m_FNC1Code, 0, m_FNC1Code.Length) = 0 Then
        Pos += m_FNC1Code.Length
        Continue While
      End If
      If Text(Pos) = ChrW(29) Then
        Pos += 1
        Continue While
      End If

      If Pos + 2 > Text.Length Then Exit While
      Dim AI As String = Text.Substring(Pos, 2)
      Dim Length As Integer
      If Not m_AILengths.TryGetValue(AI, Length) Then Exit While
      If AI = "37" And Not m_Flag37 Then Exit While
      Pos += 2

      Dim Value As String
      If Length > 0 Then
        If Pos + Length > Text.Length Then Exit While
        Value = Text.Substring(Pos, Length)
        Pos += Length
      Else
        Dim EndPos As Integer = Text.Length
        If m_FNC1Code <> "" Then
          Dim i As Integer = Text.IndexOf(m_FNC1Code, Pos, StringComparison.Ordinal)
          If i >= 0 Then EndPos = i
        End If
        Dim g As Integer = Text.IndexOf(ChrW(29), Pos)
        If g >= 0 And g < EndPos Then EndPos = g
        If EndPos - Pos > -Length Then EndPos = Pos - Length
        Value = Text.Substring(Pos, EndPos - Pos)
        Pos = EndPos
      End If
      Found(AI) = Value
    End While

    ' Without the prefix the whole text must read as AIs, so that plain codes are left alone.
    If Found.Count > 0 And (HasPrefix Or Pos >= Text.Length) Then
      m_IsGS1_128 = True
      For Each Entry As KeyValuePair(Of String, String) In Found
        m_Fields(Entry.Key) = Entry.Value
      Next
    End If
  End Sub

  Private Shared Function Field(ByVal InAI As String) As String
    Dim Value As String = ""
    If m_Fields.TryGetValue(InAI, Value) Then Return Value
    Return ""
  End Function

  Public Shared ReadOnly Property IsGS1_128() As Boolean
    Get
      Return m_IsGS1_128
    End Get
  End Property

  Public Shared ReadOnly Property GTIN01() As String
    Get
      Return Field("01")
    End Get
  End Property

  Public Shared ReadOnly Property GTIN02() As String
    Get
      Return Field("02")
    End Get
  End Property

  Public Shared ReadOnly Property SerialNo() As String
    Get
      Return Field("21")
    End Get
  End Property

  Public Shared ReadOnly Property GTIN01Changed() As Boolean
    Get
      Return m_Fields.ContainsKey("01")
    End Get
  End Property

  Public Shared ReadOnly Property GTIN02Changed() As Boolean
    Get
      Return m_Fields.ContainsKey("02")
    End Get
  End Property

  Public Shared ReadOnly Property SerialNoChanged() As Boolean
    Get
      Return m_Fields.ContainsKey("21")
    End Get
  End Property

  ''' <summary>
  ''' The item of the last barcode: the GTIN of the contained items (02), else the GTIN (01).
  ''' </summary>
  Public Shared ReadOnly Property ItemNo() As String
    Get
      If GTIN02 <> "" Then Return GTIN02
      Return GTIN01
    End Get
  End Property

  Friend Shared ReadOnly Property SSCC() As String
    Get
      Return Field("00")
    End Get
  End Property

  Friend Shared ReadOnly Property BatchNo() As String
    Get
      Return Field("10")
    End Get
  End Property

  Friend Shared ReadOnly Property Count() As String
    Get
      Return Field("37")
    End Get
  End Property

  Public Shared Sub UpdateItemNoTextBox(ByVal InTextbox As TextBox)
    If m_IsGS1_128 And ItemNo <> "" Then InTextbox.Text = ItemNo
  End Sub

  Public Shared Sub UpdateSerialNoTextBox(ByVal InTextbox As TextBox)
    If m_IsGS1_128 And SerialNo <> "" Then InTextbox.Text = SerialNo
  End Sub

  Public Shared Sub UpdatePalletNoTextBox(ByVal InTextbox As TextBox)
    If m_IsGS1_128 And SSCC <> "" Then InTextbox.Text = SSCC
  End Sub

  Public Shared Sub UpdatePalletNoComboBox(ByVal InComboBox As ComboBox)
    If m_IsGS1_128 And SSCC <> "" Then InComboBox.Text = SSCC
  End Sub

  Public Shared Sub UpdateCartonNoTextBox(ByVal InTextbox As TextBox)
    If m_IsGS1_128 And SSCC <> "" Then InTextbox.Text = SSCC
  End Sub

  ''' <summary>
  ''' Fills the attributes the product records ("Y" flags): the batch/lot (10) goes to the batch
  ''' box, or to the lot box when only the lot is recorded; production date (11) and expiry date
  ''' (17, else best-before 15) to their date boxes.
  ''' </summary>
  Public Shared Sub UpdateAttributeTextboxes(ByVal InBatchNo As TextBox, ByVal InBatchNoFlag As String, _
                                             ByVal InLotNo As TextBox, ByVal InLotNoFlag As String, _
                                             ByVal InMfgDate As WMS_RF3_ControlLibrary.DateTextBox, ByVal InMfgDateFlag As String, _
                                             ByVal InExpiryDate As WMS_RF3_ControlLibrary.DateTextBox, ByVal InExpiryDateFlag As String)
    Dim Value As Date

    If Not m_IsGS1_128 Then Exit Sub

    If BatchNo <> "" Then
      If InBatchNoFlag = "Y" Then
        InBatchNo.Text = BatchNo
      ElseIf InLotNoFlag = "Y" Then
        InLotNo.Text = BatchNo
      End If
    End If
    If InMfgDateFlag = "Y" AndAlso ReadDate(Field("11"), Value) Then
      InMfgDate.DateValue = Value
    End If
    If InExpiryDateFlag = "Y" Then
      If ReadDate(Field("17"), Value) OrElse ReadDate(Field("15"), Value) Then
        InExpiryDate.DateValue = Value
      End If
    End If
  End Sub

  ' A GS1 date YYMMDD; day 00 is the last day of the month.
  Private Shared Function ReadDate(ByVal InText As String, ByRef OutDate As Date) As Boolean
    Dim Year, Month, Day As Integer
    If InText.Length <> 6 Then Return False
    If Not (Integer.TryParse(InText.Substring(0, 2), Year) And Integer.TryParse(InText.Substring(2, 2), Month) _
            And Integer.TryParse(InText.Substring(4, 2), Day)) Then Return False
    If Month < 1 Or Month > 12 Then Return False
    Year = CultureInfo.InvariantCulture.Calendar.ToFourDigitYear(Year)
    If Day = 0 Then Day = Date.DaysInMonth(Year, Month)
    If Day > Date.DaysInMonth(Year, Month) Then Return False
    OutDate = New Date(Year, Month, Day)
    Return True
  End Function

End Class
