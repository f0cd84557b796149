' Stand-in for the site's SQL Server WMS database (a host that cannot be had here).
' This file: one client connection speaking TDS 7.4 as Mono's System.Data.SqlClient needs it:
' PRELOGIN, LOGIN7, SQL batches, RPC calls, transaction requests and ATTENTION.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

''' <summary>
''' A parameter of an RPC call as the client sent it.
''' </summary>
Friend Class TdsParam
  Public Ordinal As Integer
  Public Name As String
  Public Status As Byte
  Public Type As TdsType
  Public Value As Object

  Public ReadOnly Property IsOutput() As Boolean
    Get
      Return (Status And &H1) <> 0
    End Get
  End Property

  Public ReadOnly Property IsDefault() As Boolean
    Get
      Return (Status And &H2) <> 0
    End Get
  End Property
End Class

Friend Class TdsSession

  ' Packet types
  Private Const PKT_SQLBATCH As Byte = 1
  Private Const PKT_RPC As Byte = 3
  Private Const PKT_REPLY As Byte = 4
  Private Const PKT_ATTENTION As Byte = 6
  Private Const PKT_TRANSACTION As Byte = 14
  Private Const PKT_LOGIN7 As Byte = 16
  Private Const PKT_PRELOGIN As Byte = 18

  ' Tokens
  Private Const TOKEN_RETURNSTATUS As Byte = &H79
  Private Const TOKEN_COLMETADATA As Byte = &H81
  Private Const TOKEN_ERROR As Byte = &HAA
  Private Const TOKEN_RETURNVALUE As Byte = &HAC
  Private Const TOKEN_LOGINACK As Byte = &HAD
  Private Const TOKEN_ROW As Byte = &HD1
  Private Const TOKEN_ENVCHANGE As Byte = &HE3
  Private Const TOKEN_DONE As Byte = &HFD
  Private Const TOKEN_DONEPROC As Byte = &HFE
  Private Const TOKEN_DONEINPROC As Byte = &HFF

  ' DONE status bits and CurCmd values
  Private Const DONE_MORE As Integer = &H1
  Private Const DONE_ERROR As Integer = &H2
  Private Const DONE_COUNT As Integer = &H10
  Private Const DONE_ATTN As Integer = &H20
  Private Const CMD_SELECT As Integer = &HC1
  Private Const CMD_UPDATE As Integer = &HC5

  Private Const PROCID_SP_EXECUTESQL As Integer = 10

  Private m_Server As TdsServer
  Private m_Client As TcpClient
  Private m_Stream As NetworkStream
  Private m_PacketSize As Integer = 4096
  Private m_Database As String = "wms"
  Private m_InTransaction As Boolean = False
  Private m_TransactionId As Long = 0

  Public Sub New(ByVal InServer As TdsServer, ByVal InClient As TcpClient)
    m_Server = InServer
    m_Client = InClient
    m_Client.NoDelay = True
    m_Stream = m_Client.GetStream()
  End Sub

  Public Sub Close()
    Try
      m_Client.Close()
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Serves requests until the client goes away (the thread body of the connection).
  ''' </summary>
  Public Sub Run()
    Try
      Do
        Dim MessageType As Byte
        Dim Reset As Boolean
        Dim Payload As Byte() = ReadMessage(MessageType, Reset)
        If Payload Is Nothing Then Exit Do
        ' The reset-connection bit only rolls back an open transaction here, while SQL Server also
        ' resets the session's settings and temporary objects before running the request.
        If Reset Then RollbackOpenTransaction()
        Dim w As New TdsWriter
        Try
          Select Case MessageType
            Case PKT_PRELOGIN
              SendMessage(PreloginReply())
              Continue Do
            Case PKT_LOGIN7
              Login(Payload, w)
            Case PKT_SQLBATCH
              SqlBatch(Payload, w)
            Case PKT_RPC
              Rpc(Payload, w)
            Case PKT_TRANSACTION
              TransactionRequest(Payload, w)
            Case PKT_ATTENTION
              WriteDone(w, TOKEN_DONE, DONE_ATTN, 0, 0)
            Case Else
              WriteError(w, 50000, "Unsupported TDS packet type " & MessageType & ".", "")
              WriteDone(w, TOKEN_DONE, DONE_ERROR, 0, 0)
          End Select
        Catch ex As IOException
          Throw
        Catch ex As Exception
          ' A request this server cannot read is answered with an error; the connection stays.
          w = New TdsWriter
          WriteError(w, 50000, TdsServer.OneLine(ex.Message), "")
          WriteDone(w, If(MessageType = PKT_RPC, TOKEN_DONEPROC, TOKEN_DONE), DONE_ERROR, 0, 0)
        End Try
        SendMessage(w.ToArray())
      Loop
    Catch ex As Exception
      ' The peer vanished or the server is stopping.
    Finally
      RollbackOpenTransaction()
      Close()
      m_Server.SessionEnded(Me)
    End Try
  End Sub

  Private Sub RollbackOpenTransaction()
    If m_InTransaction Then
      m_Server.RunTransactionStatement("ROLLBACK")
      m_InTransaction = False
    End If
  End Sub

  ''' <summary>
  ''' Reads one message (all its packets up to end-of-message); Nothing when the client is gone.
  ''' </summary>
  Private Function ReadMessage(ByRef OutType As Byte, ByRef OutReset As Boolean) As Byte()
    Dim Message As New MemoryStream
    Dim First As Boolean = True
    Do
      Dim Header(7) As Byte
      If Not ReadFully(Header, 8) Then Return Nothing
      Dim Length As Integer = (CInt(Header(2)) << 8) Or Header(3)
      If Length < 8 Then Throw New IOException("Bad TDS packet length.")
      If First Then
        OutType = Header(0)
        OutReset = (Header(1) And &H8) <> 0
        First = False
      End If
      Dim Body(Length - 9) As Byte
      If Not ReadFully(Body, Length - 8) Then Return Nothing
      Message.Write(Body, 0, Length - 8)
      If (Header(1) And &H1) <> 0 Then Exit Do
    Loop
    Return Message.ToArray()
  End Function

  Private Function ReadFully(ByVal InBuffer As Byte(), ByVal InCount As Integer) As Boolean
    Dim Done As Integer = 0
    Do While Done < InCount
      Dim n As Integer = m_Stream.Read(InBuffer, Done, InCount - Done)
      If n <= 0 Then Return False
      Done += n
    Loop
    Return True
  End Function

  ''' <summary>
  ''' Sends a reply, split into packets of the negotiated size.
  ''' </summary>
  Private Sub SendMessage(ByVal InPayload As Byte())
    Dim MaxBody As Integer = m_PacketSize - 8
    Dim Offset As Integer = 0
    Dim PacketId As Integer = 1
    Do
      Dim BodyLength As Integer = Math.Min(MaxBody, InPayload.Length - Offset)
      Dim IsLast As Boolean = Offset + BodyLength >= InPayload.Length
      Dim Packet(BodyLength + 7) As Byte
      Packet(0) = PKT_REPLY
      Packet(1) = CByte(If(IsLast, 1, 0))
      Packet(2) = CByte((BodyLength + 8) >> 8)
      Packet(3) = CByte((BodyLength + 8) And &HFF)
      Packet(4) = 0
      Packet(5) = &H33
      Packet(6) = CByte(PacketId And &HFF)
      Packet(7) = 0
      Array.Copy(InPayload, Offset, Packet, 8, BodyLength)
      m_Stream.Write(Packet, 0, Packet.Length)
      Offset += BodyLength
      PacketId += 1
      If IsLast Then Exit Do
    Loop
  End Sub

  ''' <summary>
  ''' PRELOGIN reply: version 15.0.2000, encryption not supported (no TLS), no instance, no MARS.
  ''' </summary>
  Private Function PreloginReply() As Byte()
    Dim w As New TdsWriter
    Dim Options As Byte()() = {
      New Byte() {15, 0, &H7, &HD0, 0, 0},
      New Byte() {2},
      New Byte() {0},
      New Byte() {0}}
    Dim Tokens As Byte() = {0, 1, 2, 4}
    Dim Offset As Integer = Options.Length * 5 + 1
    For i As Integer = 0 To Options.Length - 1
      w.WriteByte(Tokens(i))
      w.WriteByte(Offset >> 8)
      w.WriteByte(Offset And &HFF)
      w.WriteByte(Options(i).Length >> 8)
      w.WriteByte(Options(i).Length And &HFF)
      Offset += Options(i).Length
    Next
    w.WriteByte(&HFF)
    For Each OptionData As Byte() In Options
      w.WriteBytes(OptionData)
    Next
    Return w.ToArray()
  End Function

  ''' <summary>
  ''' LOGIN7: any login is accepted. Reply: database, collation, LOGINACK (TDS 7.4), packet size.
  ''' </summary>
  Private Sub Login(ByVal InPayload As Byte(), ByVal w As TdsWriter)
    Dim r As New TdsReader(InPayload)
    r.Position = 8
    ' Only the packet size and database name are taken from LOGIN7. SQL Server refuses a database
    ' that does not exist, but here any name becomes the current database.
    Dim Requested As Integer = r.ReadInt32()
    r.Position = 68
    Dim DbOffset As Integer = r.ReadUInt16()
    Dim DbLength As Integer = r.ReadUInt16()
    If DbLength > 0 Then
      r.Position = DbOffset
      m_Database = r.ReadUnicode(DbLength)
    End If
    Dim NewPacketSize As Integer = If(Requested <= 0, 4096, Math.Max(512, Math.Min(32767, Requested)))

    WriteEnvChange(w, 1, m_Database, "master")
    ' Collation: the client stamps it on every string parameter.
    w.WriteByte(TOKEN_ENVCHANGE)
    w.WriteUInt16(1 + 1 + 5 + 1)
    w.WriteByte(7)
    w.WriteByte(5)
    w.WriteBytes(TdsType.DefaultCollation)
    w.WriteByte(0)

    Dim ProgName As String = "WMS SQL Server stand-in"
    w.WriteByte(TOKEN_LOGINACK)
    w.WriteUInt16(1 + 4 + 1 + ProgName.Length * 2 + 4)
    w.WriteByte(1)
    w.WriteBytes(New Byte() {&H74, 0, 0, &H4})
    w.WriteBVarChar(ProgName)
    w.WriteBytes(New Byte() {15, 0, &H7, &HD0})

    WriteEnvChange(w, 4, NewPacketSize.ToString(), m_PacketSize.ToString())
    WriteDone(w, TOKEN_DONE, 0, 0, 0)
    m_PacketSize = NewPacketSize
  End Sub

  Private Sub WriteEnvChange(ByVal w As TdsWriter, ByVal InType As Integer, ByVal InNew As String, ByVal InOld As String)
    w.WriteByte(TOKEN_ENVCHANGE)
    w.WriteUInt16(1 + 1 + InNew.Length * 2 + 1 + InOld.Length * 2)
    w.WriteByte(InType)
    w.WriteBVarChar(InNew)
    w.WriteBVarChar(InOld)
  End Sub

  Private Sub SkipAllHeaders(ByVal r As TdsReader)
    Dim Total As Integer = r.ReadInt32()
    r.Position = Math.Max(4, Total)
  End Sub

  ''' <summary>
  ''' A text batch: @@SERVERNAME is the machine name, the rest runs on SQLite as written.
  ''' </summary>
  Private Sub SqlBatch(ByVal InPayload As Byte(), ByVal w As TdsWriter)
    Dim r As New TdsReader(InPayload)
    SkipAllHeaders(r)
    Dim Text As String = r.ReadUnicode(r.Remaining \ 2)
    Text = Regex.Replace(Text, "@@SERVERNAME", "'" & Environment.MachineName.Replace("'", "''") & "'", RegexOptions.IgnoreCase)
    Dim Result As TdsScriptResult = m_Server.Run(Text, Nothing, False)
    ' A batch of several statements ends in one DONE that carries the script's total, where SQL
    ' Server sends a DONE for each statement. An update that changes no rows gets no DONE_COUNT,
    ' so the client reads no count rather than zero.
    Dim HasFinal As Boolean = Result.ErrorMessage IsNot Nothing Or Result.RowsAffected > 0 Or Result.ResultSets.Count = 0
    For i As Integer = 0 To Result.ResultSets.Count - 1
      Dim IsLast As Boolean = i = Result.ResultSets.Count - 1 And Not HasFinal
      WriteResultSet(w, Result.ResultSets(i), TOKEN_DONE, If(IsLast, 0, DONE_MORE))
    Next
    If Result.ErrorMessage IsNot Nothing Then
      WriteError(w, 50000, Result.ErrorMessage, "")
      WriteDone(w, TOKEN_DONE, DONE_ERROR, 0, 0)
    ElseIf HasFinal Then
      WriteDone(w, TOKEN_DONE, If(Result.RowsAffected > 0, DONE_COUNT, 0), CMD_UPDATE, Result.RowsAffected)
    End If
  End Sub

  ''' <summary>
  ''' One or more RPC calls: each procedure runs its script; sp_executesql runs its statement.
  ''' </summary>
  Private Sub Rpc(ByVal InPayload As Byte(), ByVal w As TdsWriter)
    Dim r As New TdsReader(InPayload)
    SkipAllHeaders(r)
    Do While r.Remaining > 0
      Dim ProcName As String = ""
      Dim ProcId As Integer = 0
      Dim NameLength As Integer = r.ReadUInt16()
      If NameLength = &HFFFF Then
        ProcId = r.ReadUInt16()
      Else
        ProcName = r.ReadUnicode(NameLength)
      End If
      ' The option flags after the name are read and dropped, so requests such as recompile or
      ' no-metadata have no effect.
      r.ReadUInt16()
      Dim Params As New List(Of TdsParam)
      Dim MoreCalls As Boolean = False
      Do While r.Remaining > 0
        Dim b As Byte = r.PeekByte()
        If b = &HFF Or b = &HFE Or b = &H80 Then
          r.ReadByte()
          MoreCalls = r.Remaining > 0
          Exit Do
        End If
        Dim p As New TdsParam
        p.Ordinal = Params.Count
        p.Name = r.ReadBVarChar()
        p.Status = r.ReadByte()
        p.Type = TdsType.Read(r)
        p.Value = p.Type.ReadValue(r)
        ' A parameter sent as DEFAULT becomes NULL here, where SQL Server would use the default
        ' declared by the procedure.
        If p.IsDefault Then p.Value = DBNull.Value
        Params.Add(p)
      Loop
      CallProcedure(w, ProcName, ProcId, Params, If(MoreCalls, DONE_MORE, 0))
    Loop
  End Sub

  Private Sub CallProcedure(ByVal w As TdsWriter, ByVal InName As String, ByVal InProcId As Integer, ByVal InParams As List(Of TdsParam), ByVal InMore As Integer)
    Dim Script As String
    Dim Named As New Dictionary(Of String, Object)
    Dim First As Integer = 0
    ' The second parameter, the declaration list, is skipped unread, so the declared types are not
    ' applied to the values as SQL Server would apply them.
    If InProcId = PROCID_SP_EXECUTESQL And InParams.Count > 0 Then
      Script = TdsConvert.ToText(InParams(0).Value)
      InName = "sp_executesql"
      First = 2
    Else
      If InName = "" Then InName = "procedure id " & InProcId
      Dim ScriptFile As String = m_Server.FindProcFile(InName)
      If ScriptFile Is Nothing Then
        WriteError(w, 2812, "Could not find stored procedure '" & InName & "'.", InName, 62)
        WriteDone(w, TOKEN_DONEPROC, DONE_ERROR Or InMore, 0, 0)
        Exit Sub
      End If
      Script = File.ReadAllText(ScriptFile)
    End If
    For i As Integer = First To InParams.Count - 1
      Named(TdsServer.ParamKey(InParams(i).Name)) = InParams(i).Value
    Next

    Dim Result As TdsScriptResult = m_Server.Run(If(Script, ""), Named, True)
    For Each Rs As TdsResultSet In Result.ResultSets
      WriteResultSet(w, Rs, TOKEN_DONEINPROC, DONE_MORE)
    Next
    If Result.ErrorMessage IsNot Nothing Then
      WriteError(w, 50000, Result.ErrorMessage, InName)
      WriteDone(w, TOKEN_DONEPROC, DONE_ERROR Or InMore, 0, 0)
      Exit Sub
    End If
    If Result.RowsAffected > 0 Then WriteDone(w, TOKEN_DONEINPROC, DONE_MORE Or DONE_COUNT, CMD_UPDATE, Result.RowsAffected)

    Dim ReturnValue As Object = Nothing
    Result.Outputs.TryGetValue("return", ReturnValue)
    Dim Status As Object = TdsConvert.ToLong(ReturnValue)
    w.WriteByte(TOKEN_RETURNSTATUS)
    w.WriteInt32(If(Status Is Nothing, 0, CInt(CLng(Status))))

    For Each p As TdsParam In InParams
      If p.IsOutput Then
        Dim Value As Object = p.Value
        If Result.Outputs.ContainsKey(TdsServer.ParamKey(p.Name)) Then Value = Result.Outputs(TdsServer.ParamKey(p.Name))
        WriteReturnValue(w, p, Value)
      End If
    Next
    WriteDone(w, TOKEN_DONEPROC, InMore, 0, 0)
  End Sub

  ''' <summary>
  ''' RETURNVALUE in the type the client declared; a decimal declared without precision (29,0)
  ''' goes back as (38, the value's scale); a string longer than its declared size widens.
  ''' </summary>
  Private Sub WriteReturnValue(ByVal w As TdsWriter, ByVal InParam As TdsParam, ByVal InValue As Object)
    Dim t As TdsType = InParam.Type.ForOutput()
    If (t.TypeId = TdsType.TYPE_DECIMALN Or t.TypeId = TdsType.TYPE_NUMERICN) And t.Precision = 29 And t.Scale = 0 Then
      Dim d As Object = TdsConvert.ToDecimal(InValue)
      t.Precision = 38
      If d IsNot Nothing Then t.Scale = CByte((Decimal.GetBits(CDec(d))(3) >> 16) And &HFF)
    End If
    If t.IsUShortLenType() And Not t.IsPlp() Then
      Dim b As Byte() = t.ValueBytes(InValue)
      If b IsNot Nothing AndAlso b.Length > t.MaxLen Then t.MaxLen = If(b.Length > 8000, &HFFFF, b.Length)
    End If
    w.WriteByte(TOKEN_RETURNVALUE)
    w.WriteUInt16(InParam.Ordinal)
    w.WriteBVarChar(InParam.Name)
    w.WriteByte(1)
    w.WriteUInt32(0)
    w.WriteUInt16(1)
    t.Write(w)
    t.WriteValue(w, InValue)
  End Sub

  ''' <summary>
  ''' COLMETADATA, the ROWs and a DONE/DONEINPROC with the row count (CurCmd SELECT).
  ''' </summary>
  Private Sub WriteResultSet(ByVal w As TdsWriter, ByVal InRs As TdsResultSet, ByVal InDoneToken As Byte, ByVal InStatus As Integer)
    Dim Types As New List(Of TdsType)
    w.WriteByte(TOKEN_COLMETADATA)
    w.WriteUInt16(InRs.Names.Count)
    For i As Integer = 0 To InRs.Names.Count - 1
      Dim t As TdsType = TdsServer.ColumnType(InRs, i)
      Types.Add(t)
      w.WriteUInt32(0)
      w.WriteUInt16(1)
      t.Write(w)
      w.WriteBVarChar(InRs.Names(i))
    Next
    For Each Row As Object() In InRs.Rows
      w.WriteByte(TOKEN_ROW)
      For i As Integer = 0 To Types.Count - 1
        Types(i).WriteValue(w, Row(i))
      Next
    Next
    WriteDone(w, InDoneToken, InStatus Or DONE_COUNT, CMD_SELECT, InRs.Rows.Count)
  End Sub

  ''' <summary>
  ''' Transaction manager requests (begin, commit, rollback, save) mapped to SQLite.
  ''' </summary>
  Private Sub TransactionRequest(ByVal InPayload As Byte(), ByVal w As TdsWriter)
    Dim r As New TdsReader(InPayload)
    SkipAllHeaders(r)
    Dim RequestType As Integer = r.ReadUInt16()
    Dim Failure As String = Nothing
    Dim Descriptor As Byte() = BitConverter.GetBytes(m_TransactionId)
    Select Case RequestType
      ' The isolation level and name sent with a begin request are not read and change nothing.
      Case 5
        Failure = m_Server.RunTransactionStatement("BEGIN")
        If Failure Is Nothing Then
          m_InTransaction = True
          m_TransactionId += 1
          Descriptor = BitConverter.GetBytes(m_TransactionId)
          WriteEnvChangeBytes(w, 8, Descriptor, New Byte() {})
        End If
      ' Commit and rollback report the transaction as ended even when none is open, where SQL
      ' Server answers with an error. The flag asking to begin a new transaction at once is not
      ' read, and neither is a savepoint name sent with a rollback, so the whole transaction is
      ' rolled back.
      Case 7, 8
        If m_InTransaction Then
          Failure = m_Server.RunTransactionStatement(If(RequestType = 7, "COMMIT", "ROLLBACK"))
          m_InTransaction = False
        End If
        If Failure Is Nothing Then WriteEnvChangeBytes(w, If(RequestType = 7, 9, 10), New Byte() {}, Descriptor)
      Case 9
        Dim Name As String = r.ReadBVarChar()
        Failure = m_Server.RunTransactionStatement("SAVEPOINT """ & Name.Replace("""", "") & """")
      Case Else
        Failure = "Unsupported transaction request " & RequestType & "."
    End Select
    If Failure IsNot Nothing Then
      WriteError(w, 50000, Failure, "")
      WriteDone(w, TOKEN_DONE, DONE_ERROR, 0, 0)
    Else
      WriteDone(w, TOKEN_DONE, 0, 0, 0)
    End If
  End Sub

  Private Sub WriteEnvChangeBytes(ByVal w As TdsWriter, ByVal InType As Integer, ByVal InNew As Byte(), ByVal InOld As Byte())
    w.WriteByte(TOKEN_ENVCHANGE)
    w.WriteUInt16(1 + 1 + InNew.Length + 1 + InOld.Length)
    w.WriteByte(InType)
    w.WriteByte(InNew.Length)
    w.WriteBytes(InNew)
    w.WriteByte(InOld.Length)
    w.WriteBytes(InOld)
  End Sub

  Private Sub WriteDone(ByVal w As TdsWriter, ByVal InToken As Byte, ByVal InStatus As Integer, ByVal InCurCmd As Integer, ByVal InRows As Long)
    w.WriteByte(InToken)
    w.WriteUInt16(InStatus)
    w.WriteUInt16(InCurCmd)
    w.WriteInt64(InRows)
  End Sub

  Private Sub WriteError(ByVal w As TdsWriter, ByVal InNumber As Integer, ByVal InMessage As String, ByVal InProcName As String, Optional ByVal InState As Integer = 1)
    Dim ServerName As String = Environment.MachineName
    If InMessage.Length > 4000 Then InMessage = InMessage.Substring(0, 4000)
    w.WriteByte(TOKEN_ERROR)
    w.WriteUInt16(4 + 1 + 1 + 2 + InMessage.Length * 2 + 1 + ServerName.Length * 2 + 1 + InProcName.Length * 2 + 4)
    w.WriteInt32(InNumber)
    w.WriteByte(InState)
    w.WriteByte(16)
    w.WriteUsVarChar(InMessage)
    w.WriteBVarChar(ServerName)
    w.WriteBVarChar(InProcName)
    w.WriteInt32(1)
  End Sub

End Class
