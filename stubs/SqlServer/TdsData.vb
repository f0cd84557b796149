' Stand-in for the site's SQL Server WMS database (a host that cannot be had here).
' This file: reading and writing the bytes of TDS messages and the TDS data types (TYPE_INFO and
' values) that Mono's System.Data.SqlClient sends as parameters and reads as columns and outputs.
Imports System.Globalization
Imports System.IO
Imports System.Text

''' <summary>
''' Reads little-endian TDS values from the payload of one request.
''' </summary>
Friend Class TdsReader

  Private m_Data As Byte()
  Public Position As Integer = 0

  Public Sub New(ByVal InData As Byte())
    m_Data = InData
  End Sub

  Public ReadOnly Property Remaining() As Integer
    Get
      Return m_Data.Length - Position
    End Get
  End Property

  Public Function PeekByte() As Byte
    Return m_Data(Position)
  End Function

  Public Function ReadByte() As Byte
    If Position >= m_Data.Length Then Throw New EndOfStreamException("TDS message is too short.")
    Position += 1
    Return m_Data(Position - 1)
  End Function

  Public Function ReadBytes(ByVal InCount As Integer) As Byte()
    If InCount < 0 Or Position + InCount > m_Data.Length Then Throw New EndOfStreamException("TDS message is too short.")
    Dim Result(InCount - 1) As Byte
    Array.Copy(m_Data, Position, Result, 0, InCount)
    Position += InCount
    Return Result
  End Function

  Public Function ReadUInt16() As Integer
    Return BitConverter.ToUInt16(ReadBytes(2), 0)
  End Function

  Public Function ReadInt32() As Integer
    Return BitConverter.ToInt32(ReadBytes(4), 0)
  End Function

  Public Function ReadUInt32() As Long
    Return BitConverter.ToUInt32(ReadBytes(4), 0)
  End Function

  Public Function ReadInt64() As Long
    Return BitConverter.ToInt64(ReadBytes(8), 0)
  End Function

  Public Function ReadUnicode(ByVal InChars As Integer) As String
    Return Encoding.Unicode.GetString(ReadBytes(InChars * 2))
  End Function

  Public Function ReadBVarChar() As String
    Return ReadUnicode(ReadByte())
  End Function

  Public Function ReadUsVarChar() As String
    Return ReadUnicode(ReadUInt16())
  End Function

  ''' <summary>
  ''' Reads a PLP value (8-byte total length, chunks, zero terminator); Nothing for NULL.
  ''' </summary>
  Public Function ReadPlp() As Byte()
    Dim TotalLength As Long = ReadInt64()
    If TotalLength = -1 Then Return Nothing
    Dim Buffer As New MemoryStream
    Do
      Dim ChunkLength As Integer = ReadInt32()
      If ChunkLength = 0 Then Exit Do
      Buffer.Write(ReadBytes(ChunkLength), 0, ChunkLength)
    Loop
    Return Buffer.ToArray()
  End Function

End Class

''' <summary>
''' Collects the little-endian bytes of TDS tokens for one reply.
''' </summary>
Friend Class TdsWriter

  Private m_Stream As New MemoryStream

  Public ReadOnly Property Length() As Integer
    Get
      Return CInt(m_Stream.Length)
    End Get
  End Property

  Public Function ToArray() As Byte()
    Return m_Stream.ToArray()
  End Function

  Public Sub WriteByte(ByVal InValue As Integer)
    m_Stream.WriteByte(CByte(InValue And &HFF))
  End Sub

  Public Sub WriteBytes(ByVal InValue As Byte())
    m_Stream.Write(InValue, 0, InValue.Length)
  End Sub

  Public Sub WriteUInt16(ByVal InValue As Integer)
    WriteByte(InValue And &HFF)
    WriteByte((InValue >> 8) And &HFF)
  End Sub

  Public Sub WriteInt32(ByVal InValue As Integer)
    WriteBytes(BitConverter.GetBytes(InValue))
  End Sub

  Public Sub WriteUInt32(ByVal InValue As Long)
    WriteBytes(BitConverter.GetBytes(CUInt(InValue And &HFFFFFFFFL)))
  End Sub

  Public Sub WriteInt64(ByVal InValue As Long)
    WriteBytes(BitConverter.GetBytes(InValue))
  End Sub

  Public Sub WriteUnicode(ByVal InValue As String)
    WriteBytes(Encoding.Unicode.GetBytes(InValue))
  End Sub

  Public Sub WriteBVarChar(ByVal InValue As String)
    If InValue.Length > 255 Then InValue = InValue.Substring(0, 255)
    WriteByte(InValue.Length)
    WriteUnicode(InValue)
  End Sub

  Public Sub WriteUsVarChar(ByVal InValue As String)
    If InValue.Length > 65535 Then InValue = InValue.Substring(0, 65535)
    WriteUInt16(InValue.Length)
    WriteUnicode(InValue)
  End Sub

  ''' <summary>
  ''' Writes a PLP value: total length, one chunk, terminator; Nothing is NULL.
  ''' </summary>
  Public Sub WritePlp(ByVal InValue As Byte())
    If InValue Is Nothing Then
      WriteInt64(-1)
      Exit Sub
    End If
    WriteInt64(InValue.Length)
    If InValue.Length > 0 Then
      WriteInt32(InValue.Length)
      WriteBytes(InValue)
    End If
    WriteInt32(0)
  End Sub

End Class

''' <summary>
''' A TDS TYPE_INFO (of a parameter, a column or a return value) with the reading and writing of
''' its values. Values are plain .NET objects; DBNull.Value is NULL.
''' </summary>
Friend Class TdsType

  Public Const TYPE_INTN As Byte = &H26
  Public Const TYPE_BITN As Byte = &H68
  Public Const TYPE_FLTN As Byte = &H6D
  Public Const TYPE_MONEYN As Byte = &H6E
  Public Const TYPE_DATETIMEN As Byte = &H6F
  Public Const TYPE_GUID As Byte = &H24
  Public Const TYPE_DECIMALN As Byte = &H6A
  Public Const TYPE_NUMERICN As Byte = &H6C
  Public Const TYPE_DATEN As Byte = &H28
  Public Const TYPE_BIGVARCHAR As Byte = &HA7
  Public Const TYPE_BIGCHAR As Byte = &HAF
  Public Const TYPE_NVARCHAR As Byte = &HE7
  Public Const TYPE_NCHAR As Byte = &HEF
  Public Const TYPE_BIGVARBINARY As Byte = &HA5
  Public Const TYPE_BIGBINARY As Byte = &HAD

  ' The collation the server announces at login (LCID 0x0409, sort id 0x34: code page 1252).
  Public Shared ReadOnly DefaultCollation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

  Public TypeId As Byte
  Public MaxLen As Integer = 0
  Public Precision As Byte = 0
  Public Scale As Byte = 0
  Public Collation As Byte() = Nothing

  Public Sub New()
  End Sub

  Public Sub New(ByVal InTypeId As Byte, ByVal InMaxLen As Integer)
    TypeId = InTypeId
    MaxLen = InMaxLen
    If IsCharType() Then Collation = DefaultCollation
  End Sub

  Public Function Clone() As TdsType
    Return CType(MemberwiseClone(), TdsType)
  End Function

  Public Function IsCharType() As Boolean
    Return TypeId = TYPE_NVARCHAR Or TypeId = TYPE_NCHAR Or TypeId = TYPE_BIGVARCHAR Or TypeId = TYPE_BIGCHAR
  End Function

  Public Function IsUShortLenType() As Boolean
    Return IsCharType() Or TypeId = TYPE_BIGVARBINARY Or TypeId = TYPE_BIGBINARY
  End Function

  Public Function IsPlp() As Boolean
    Return IsUShortLenType() And MaxLen = &HFFFF
  End Function

  ''' <summary>
  ''' Reads a TYPE_INFO as an RPC parameter carries it.
  ''' </summary>
  Public Shared Function Read(ByVal r As TdsReader) As TdsType
    Dim t As New TdsType
    t.TypeId = r.ReadByte()
    Select Case t.TypeId
      Case &H1F
        t.MaxLen = 0
      Case &H30, &H32
        t.MaxLen = 1
      Case &H34
        t.MaxLen = 2
      Case &H38, &H3B, &H3A, &H7A
        t.MaxLen = 4
      Case &H7F, &H3E, &H3D, &H3C
        t.MaxLen = 8
      Case TYPE_INTN, TYPE_BITN, TYPE_FLTN, TYPE_MONEYN, TYPE_DATETIMEN, TYPE_GUID
        t.MaxLen = r.ReadByte()
      Case TYPE_DECIMALN, TYPE_NUMERICN
        t.MaxLen = r.ReadByte()
        t.Precision = r.ReadByte()
        t.Scale = r.ReadByte()
      Case TYPE_DATEN
      Case &H29, &H2A, &H2B
        t.Scale = r.ReadByte()
      Case TYPE_BIGVARCHAR, TYPE_BIGCHAR, TYPE_NVARCHAR, TYPE_NCHAR
        t.MaxLen = r.ReadUInt16()
        t.Collation = r.ReadBytes(5)
      Case TYPE_BIGVARBINARY, TYPE_BIGBINARY
        t.MaxLen = r.ReadUInt16()
      Case &H23, &H63
        t.MaxLen = r.ReadInt32()
        t.Collation = r.ReadBytes(5)
      Case &H22
        t.MaxLen = r.ReadInt32()
      Case &HF1
        If r.ReadByte() <> 0 Then
          r.ReadBVarChar()
          r.ReadBVarChar()
          r.ReadUsVarChar()
        End If
      Case Else
        Throw New NotSupportedException("The TDS data type 0x" & Hex(t.TypeId) & " is not supported.")
    End Select
    Return t
  End Function

  ''' <summary>
  ''' Reads one value of this type as an RPC parameter carries it.
  ''' </summary>
  Public Function ReadValue(ByVal r As TdsReader) As Object
    Select Case TypeId
      Case &H1F
        Return DBNull.Value
      Case &H30
        Return CInt(r.ReadByte())
      Case &H32
        Return r.ReadByte() <> 0
      Case &H34
        Return CInt(BitConverter.ToInt16(r.ReadBytes(2), 0))
      Case &H38
        Return r.ReadInt32()
      Case &H7F
        Return r.ReadInt64()
      Case &H3B
        Return CDbl(BitConverter.ToSingle(r.ReadBytes(4), 0))
      Case &H3E
        Return BitConverter.ToDouble(r.ReadBytes(8), 0)
      Case &H3D, &H3A
        Return DecodeDateTime(r.ReadBytes(MaxLen))
      Case &H3C, &H7A
        Return DecodeMoney(r.ReadBytes(MaxLen))
      Case TYPE_INTN, TYPE_BITN, TYPE_FLTN, TYPE_MONEYN, TYPE_DATETIMEN, TYPE_GUID
        Dim n As Integer = r.ReadByte()
        If n = 0 Then Return DBNull.Value
        Dim b As Byte() = r.ReadBytes(n)
        Select Case TypeId
          Case TYPE_INTN
            Select Case n
              Case 1 : Return CInt(b(0))
              Case 2 : Return CInt(BitConverter.ToInt16(b, 0))
              Case 4 : Return BitConverter.ToInt32(b, 0)
              Case Else : Return BitConverter.ToInt64(b, 0)
            End Select
          Case TYPE_BITN
            Return b(0) <> 0
          Case TYPE_FLTN
            If n = 4 Then Return CDbl(BitConverter.ToSingle(b, 0))
            Return BitConverter.ToDouble(b, 0)
          Case TYPE_MONEYN
            Return DecodeMoney(b)
          Case TYPE_DATETIMEN
            Return DecodeDateTime(b)
          Case Else
            Return New Guid(b)
        End Select
      Case TYPE_DECIMALN, TYPE_NUMERICN
        Dim n As Integer = r.ReadByte()
        If n = 0 Then Return DBNull.Value
        Dim Positive As Boolean = r.ReadByte() <> 0
        Return DecodeDecimal(r.ReadBytes(n - 1), Positive, Scale)
      Case TYPE_DATEN
        Dim n As Integer = r.ReadByte()
        If n = 0 Then Return DBNull.Value
        Return New DateTime(1, 1, 1).AddDays(DecodeDays(r.ReadBytes(3), 0))
      Case &H29, &H2A, &H2B
        Dim n As Integer = r.ReadByte()
        If n = 0 Then Return DBNull.Value
        Dim b As Byte() = r.ReadBytes(n)
        Dim TimeLength As Integer = 5
        If Scale <= 2 Then
          TimeLength = 3
        ElseIf Scale <= 4 Then
          TimeLength = 4
        End If
        Dim Units As Long = 0
        For i As Integer = TimeLength - 1 To 0 Step -1
          Units = Units * 256 + b(i)
        Next
        Dim Time As TimeSpan = TimeSpan.FromTicks(Units * CLng(10 ^ (7 - Scale)))
        If TypeId = &H29 Then Return Time
        Return New DateTime(1, 1, 1).AddDays(DecodeDays(b, TimeLength)).Add(Time)
      Case TYPE_BIGVARCHAR, TYPE_BIGCHAR, TYPE_NVARCHAR, TYPE_NCHAR, TYPE_BIGVARBINARY, TYPE_BIGBINARY
        Dim b As Byte()
        If MaxLen = &HFFFF Then
          b = r.ReadPlp()
        Else
          Dim n As Integer = r.ReadUInt16()
          If n = &HFFFF Then
            b = Nothing
          Else
            b = r.ReadBytes(n)
          End If
        End If
        If b Is Nothing Then Return DBNull.Value
        If TypeId = TYPE_NVARCHAR Or TypeId = TYPE_NCHAR Then Return Encoding.Unicode.GetString(b)
        If TypeId = TYPE_BIGVARCHAR Or TypeId = TYPE_BIGCHAR Then Return AnsiEncoding().GetString(b)
        Return b
      Case &H23, &H63, &H22
        Dim n As Integer = r.ReadInt32()
        If n = -1 Then Return DBNull.Value
        Dim b As Byte() = r.ReadBytes(n)
        If TypeId = &H63 Then Return Encoding.Unicode.GetString(b)
        If TypeId = &H23 Then Return AnsiEncoding().GetString(b)
        Return b
      Case &HF1
        Dim b As Byte() = r.ReadPlp()
        If b Is Nothing Then Return DBNull.Value
        Return Encoding.Unicode.GetString(b)
    End Select
    Throw New NotSupportedException("The TDS data type 0x" & Hex(TypeId) & " is not supported.")
  End Function

  ''' <summary>
  ''' The type an output value is sent back in: the nullable form of a fixed-length type, and
  ''' NVARCHAR(MAX) for the types this stand-in does not write.
  ''' </summary>
  Public Function ForOutput() As TdsType
    Dim t As TdsType = Clone()
    Select Case TypeId
      Case &H30 : t = New TdsType(TYPE_INTN, 1)
      Case &H34 : t = New TdsType(TYPE_INTN, 2)
      Case &H38 : t = New TdsType(TYPE_INTN, 4)
      Case &H7F : t = New TdsType(TYPE_INTN, 8)
      Case &H32 : t = New TdsType(TYPE_BITN, 1)
      Case &H3B : t = New TdsType(TYPE_FLTN, 4)
      Case &H3E : t = New TdsType(TYPE_FLTN, 8)
      Case &H3D : t = New TdsType(TYPE_DATETIMEN, 8)
      Case &H3A : t = New TdsType(TYPE_DATETIMEN, 4)
      Case &H3C : t = New TdsType(TYPE_MONEYN, 8)
      Case &H7A : t = New TdsType(TYPE_MONEYN, 4)
      Case TYPE_INTN, TYPE_BITN, TYPE_FLTN, TYPE_MONEYN, TYPE_DATETIMEN, TYPE_GUID, TYPE_DECIMALN, TYPE_NUMERICN, TYPE_DATEN
      Case TYPE_BIGVARCHAR, TYPE_BIGCHAR, TYPE_NVARCHAR, TYPE_NCHAR, TYPE_BIGVARBINARY, TYPE_BIGBINARY
      Case Else
        ' Any type not listed above goes back as NVARCHAR(MAX) text in this stub. SQL Server
        ' returns an output parameter in the type it was declared with, so a client reading such
        ' an output gets a string here where SQL Server would give a typed value.
        t = New TdsType(TYPE_NVARCHAR, &HFFFF)
    End Select
    If t.IsCharType() And t.Collation Is Nothing Then t.Collation = DefaultCollation
    Return t
  End Function

  ''' <summary>
  ''' Writes this TYPE_INFO (for COLMETADATA and RETURNVALUE).
  ''' </summary>
  Public Sub Write(ByVal w As TdsWriter)
    w.WriteByte(TypeId)
    Select Case TypeId
      Case TYPE_INTN, TYPE_BITN, TYPE_FLTN, TYPE_MONEYN, TYPE_DATETIMEN, TYPE_GUID
        w.WriteByte(MaxLen)
      Case TYPE_DECIMALN, TYPE_NUMERICN
        ' This stub always writes a length of 17, and WriteValue always writes 17-byte values to
        ' match. SQL Server gives 5, 9, 13 or 17 according to the precision.
        w.WriteByte(17)
        w.WriteByte(Precision)
        w.WriteByte(Scale)
      Case TYPE_DATEN
      Case TYPE_BIGVARCHAR, TYPE_BIGCHAR, TYPE_NVARCHAR, TYPE_NCHAR
        w.WriteUInt16(MaxLen)
        w.WriteBytes(Collation)
      Case TYPE_BIGVARBINARY, TYPE_BIGBINARY
        w.WriteUInt16(MaxLen)
    End Select
  End Sub

  ''' <summary>
  ''' Writes one value in this type (types from ForOutput or the result-set column types). A
  ''' value that does not convert to the type is sent as NULL.
  ''' </summary>
  Public Sub WriteValue(ByVal w As TdsWriter, ByVal InValue As Object)
    Select Case TypeId
      Case TYPE_INTN
        Dim v As Object = TdsConvert.ToLong(InValue)
        Dim l As Long
        If v IsNot Nothing Then l = CLng(v)
        ' An integer that is null, does not convert, or is out of range for MaxLen is sent as NULL
        ' here. SQL Server raises a conversion or arithmetic overflow error instead. For example,
        ' 300 with MaxLen 1 comes back as NULL rather than failing.
        If v Is Nothing _
            OrElse (MaxLen = 1 And (l < 0 Or l > 255)) _
            OrElse (MaxLen = 2 And (l < Short.MinValue Or l > Short.MaxValue)) _
            OrElse (MaxLen = 4 And (l < Integer.MinValue Or l > Integer.MaxValue)) Then
          w.WriteByte(0)
          Exit Sub
        End If
        w.WriteByte(MaxLen)
        Dim b As Byte() = BitConverter.GetBytes(l)
        For i As Integer = 0 To MaxLen - 1
          w.WriteByte(b(i))
        Next
      Case TYPE_BITN
        Dim v As Object = TdsConvert.ToLong(InValue)
        If v Is Nothing Then
          w.WriteByte(0)
        Else
          w.WriteByte(1)
          w.WriteByte(If(CLng(v) <> 0, 1, 0))
        End If
      Case TYPE_FLTN
        Dim v As Object = TdsConvert.ToDouble(InValue)
        If v Is Nothing Then
          w.WriteByte(0)
        ElseIf MaxLen = 4 Then
          w.WriteByte(4)
          w.WriteBytes(BitConverter.GetBytes(CSng(v)))
        Else
          w.WriteByte(8)
          w.WriteBytes(BitConverter.GetBytes(CDbl(v)))
        End If
      Case TYPE_MONEYN
        Dim v As Object = TdsConvert.ToDecimal(InValue)
        If v Is Nothing Then
          w.WriteByte(0)
        ElseIf MaxLen = 4 Then
          w.WriteByte(4)
          w.WriteInt32(CInt(Decimal.Round(CDec(v) * 10000D)))
        Else
          Dim m As Long = CLng(Decimal.Round(CDec(v) * 10000D))
          w.WriteByte(8)
          w.WriteInt32(CInt(m >> 32))
          w.WriteUInt32(m And &HFFFFFFFFL)
        End If
      Case TYPE_DATETIMEN
        Dim v As Object = TdsConvert.ToDate(InValue)
        If v Is Nothing Then
          w.WriteByte(0)
        Else
          Dim d As DateTime = CDate(v)
          Dim Days As Integer = (d.Date - New DateTime(1900, 1, 1)).Days
          If MaxLen = 4 Then
            w.WriteByte(4)
            w.WriteUInt16(Days)
            w.WriteUInt16(CInt(Math.Round(d.TimeOfDay.TotalMinutes)))
          Else
            Dim Ticks As Long = CLng(Math.Round(d.TimeOfDay.Ticks * 300.0# / 10000000.0#))
            If Ticks >= 25920000 Then
              Days += 1
              Ticks = 0
            End If
            w.WriteByte(8)
            w.WriteInt32(Days)
            w.WriteUInt32(Ticks)
          End If
        End If
      Case TYPE_GUID
        Dim g As Guid
        If TypeOf InValue Is Guid Then
          w.WriteByte(16)
          w.WriteBytes(CType(InValue, Guid).ToByteArray())
        ElseIf InValue IsNot Nothing AndAlso Guid.TryParse(InValue.ToString(), g) Then
          w.WriteByte(16)
          w.WriteBytes(g.ToByteArray())
        Else
          w.WriteByte(0)
        End If
      Case TYPE_DECIMALN, TYPE_NUMERICN
        Dim v As Object = TdsConvert.ToDecimal(InValue)
        If v Is Nothing Then
          w.WriteByte(0)
          Exit Sub
        End If
        Dim d As Decimal = Decimal.Round(CDec(v), Math.Min(CInt(Scale), 28), MidpointRounding.AwayFromZero)
        Dim Whole As Decimal = Decimal.Truncate(Math.Abs(d) * CDec(10 ^ Math.Min(CInt(Scale), 28)))
        Dim Bits As Integer() = Decimal.GetBits(Whole)
        w.WriteByte(17)
        w.WriteByte(If(d < 0, 0, 1))
        w.WriteInt32(Bits(0))
        w.WriteInt32(Bits(1))
        w.WriteInt32(Bits(2))
        w.WriteInt32(0)
      Case TYPE_DATEN
        Dim v As Object = TdsConvert.ToDate(InValue)
        If v Is Nothing Then
          w.WriteByte(0)
        Else
          Dim Days As Integer = (CDate(v).Date - New DateTime(1, 1, 1)).Days
          w.WriteByte(3)
          w.WriteByte(Days And &HFF)
          w.WriteByte((Days >> 8) And &HFF)
          w.WriteByte((Days >> 16) And &HFF)
        End If
      Case Else
        Dim b As Byte() = ValueBytes(InValue)
        If IsPlp() Then
          w.WritePlp(b)
        ElseIf b Is Nothing Then
          w.WriteUInt16(&HFFFF)
        Else
          w.WriteUInt16(b.Length)
          w.WriteBytes(b)
        End If
    End Select
  End Sub

  ''' <summary>
  ''' The bytes of a character or binary value in this type; Nothing for NULL.
  ''' </summary>
  Public Function ValueBytes(ByVal InValue As Object) As Byte()
    If TypeId = TYPE_BIGVARBINARY Or TypeId = TYPE_BIGBINARY Then
      If TypeOf InValue Is Byte() Then Return CType(InValue, Byte())
      Dim s As String = TdsConvert.ToText(InValue)
      If s Is Nothing Then Return Nothing
      Return Encoding.UTF8.GetBytes(s)
    End If
    Dim Text As String = TdsConvert.ToText(InValue)
    If Text Is Nothing Then Return Nothing
    If TypeId = TYPE_BIGVARCHAR Or TypeId = TYPE_BIGCHAR Then Return AnsiEncoding().GetBytes(Text)
    Return Encoding.Unicode.GetBytes(Text)
  End Function

  Public Shared Function AnsiEncoding() As Encoding
    Try
      Return Encoding.GetEncoding(1252)
    Catch ex As Exception
      Return Encoding.GetEncoding(28591)
    End Try
  End Function

  Private Shared Function DecodeDateTime(ByVal b As Byte()) As DateTime
    If b.Length = 4 Then
      Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
    End If
    Dim Ticks As Long = BitConverter.ToUInt32(b, 4)
    Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddTicks(Ticks * 10000000L \ 300L)
  End Function

  Private Shared Function DecodeMoney(ByVal b As Byte()) As Decimal
    If b.Length = 4 Then Return CDec(BitConverter.ToInt32(b, 0)) / 10000D
    Dim m As Long = (CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)
    Return CDec(m) / 10000D
  End Function

  Private Shared Function DecodeDays(ByVal b As Byte(), ByVal InOffset As Integer) As Integer
    Return b(InOffset) Or (CInt(b(InOffset + 1)) << 8) Or (CInt(b(InOffset + 2)) << 16)
  End Function

  Private Shared Function DecodeDecimal(ByVal b As Byte(), ByVal InPositive As Boolean, ByVal InScale As Integer) As Object
    Dim Fits As Boolean = InScale <= 28
    For i As Integer = 12 To b.Length - 1
      If b(i) <> 0 Then Fits = False
    Next
    If Fits Then
      Dim Padded(11) As Byte
      Array.Copy(b, Padded, Math.Min(12, b.Length))
      Return New Decimal(BitConverter.ToInt32(Padded, 0), BitConverter.ToInt32(Padded, 4), BitConverter.ToInt32(Padded, 8), Not InPositive, CByte(InScale))
    End If
    Dim Value As Double = 0
    For i As Integer = b.Length - 1 To 0 Step -1
      Value = Value * 256 + b(i)
    Next
    Value = Value / 10 ^ InScale
    Return If(InPositive, Value, -Value)
  End Function

End Class

''' <summary>
''' Conversions of the values SQLite and the client give into the values a TDS type carries.
''' Each returns Nothing where the value is NULL or does not convert.
''' </summary>
Friend Module TdsConvert

  Public Function ToLong(ByVal InValue As Object) As Object
    If InValue Is Nothing OrElse TypeOf InValue Is DBNull Then Return Nothing
    If TypeOf InValue Is Boolean Then Return If(CBool(InValue), 1L, 0L)
    If TypeOf InValue Is String Then
      Dim l As Long
      If Long.TryParse(CStr(InValue).Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, l) Then Return l
      Dim d As Double
      If Double.TryParse(CStr(InValue).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then InValue = d Else Return Nothing
    End If
    Try
      If TypeOf InValue Is Double Or TypeOf InValue Is Single Or TypeOf InValue Is Decimal Then
        ' Floating and decimal values are rounded to the nearest whole number with ties to even,
        ' so 2.5 gives 2 and 3.5 gives 4. A numeric string such as '2.7' is accepted here and
        ' gives 3. SQL Server instead truncates a float or decimal cast to an integer, so 2.7
        ' gives 2, and it rejects a string like '2.7' with a conversion error.
        Return CLng(Math.Round(Convert.ToDouble(InValue, CultureInfo.InvariantCulture)))
      End If
      Return Convert.ToInt64(InValue, CultureInfo.InvariantCulture)
    Catch ex As Exception
      Return Nothing
    End Try
  End Function

  Public Function ToDouble(ByVal InValue As Object) As Object
    If InValue Is Nothing OrElse TypeOf InValue Is DBNull Then Return Nothing
    If TypeOf InValue Is Boolean Then Return If(CBool(InValue), 1.0#, 0.0#)
    If TypeOf InValue Is String Then
      Dim d As Double
      If Double.TryParse(CStr(InValue).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
      Return Nothing
    End If
    Try
      Return Convert.ToDouble(InValue, CultureInfo.InvariantCulture)
    Catch ex As Exception
      Return Nothing
    End Try
  End Function

  Public Function ToDecimal(ByVal InValue As Object) As Object
    If InValue Is Nothing OrElse TypeOf InValue Is DBNull Then Return Nothing
    If TypeOf InValue Is Boolean Then Return If(CBool(InValue), 1D, 0D)
    If TypeOf InValue Is String Then
      Dim m As Decimal
      If Decimal.TryParse(CStr(InValue).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, m) Then Return m
      Return Nothing
    End If
    Try
      Return Convert.ToDecimal(InValue, CultureInfo.InvariantCulture)
    Catch ex As Exception
      Return Nothing
    End Try
  End Function

  Public Function ToDate(ByVal InValue As Object) As Object
    If InValue Is Nothing OrElse TypeOf InValue Is DBNull Then Return Nothing
    If TypeOf InValue Is DateTime Then Return InValue
    If TypeOf InValue Is String Then
      Dim d As DateTime
      If DateTime.TryParse(CStr(InValue), CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
    End If
    Return Nothing
  End Function

  Public Function ToText(ByVal InValue As Object) As String
    If InValue Is Nothing OrElse TypeOf InValue Is DBNull Then Return Nothing
    If TypeOf InValue Is String Then Return CStr(InValue)
    ' Dates become 'yyyy-MM-dd HH:mm:ss' text here, which drops any fraction of a second. SQL
    ' Server's default conversion of a datetime to a string uses style 0, which puts the month
    ' name first and shows the time with AM or PM.
    If TypeOf InValue Is DateTime Then Return CDate(InValue).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
    If TypeOf InValue Is Double Then Return CDbl(InValue).ToString("R", CultureInfo.InvariantCulture)
    If TypeOf InValue Is Single Then Return CSng(InValue).ToString("R", CultureInfo.InvariantCulture)
    If TypeOf InValue Is Boolean Then Return If(CBool(InValue), "1", "0")
    ' Binary values become hexadecimal digits with no 0x prefix, so the bytes 0A and FF give
    ' '0AFF'. SQL Server's default conversion of binary to a character type takes the bytes
    ' themselves as characters.
    If TypeOf InValue Is Byte() Then Return BitConverter.ToString(CType(InValue, Byte())).Replace("-", "")
    Return Convert.ToString(InValue, CultureInfo.InvariantCulture)
  End Function

End Module
