' Looks up one outer carton for a client through rf3_query_carton and keeps the result in
' properties and lists. GetCartonInfo clears everything, then runs five queries in a fixed order
' on one reused command, changing only @mode. ITEM and LOCATION take just their first row into
' single fields; SERIAL, SERIAL_ASN and INNER_CARTON collect every row into lists. A query that
' fails is skipped without a message and the next one still runs. Loading comes from the
' constructor, Refresh and setting OuterCartonNo, so Client must be set first.
Imports System.Data.SqlClient
Public Class clsOuterCartonInfo
  Dim cmd As New SqlCommand
  Dim rdr As SqlDataReader

  ''' <summary>
  ''' Loads at once only when both client and carton number are given.
  ''' </summary>
  Sub New(Optional ByVal InClient As String = "", Optional ByVal InCartonNo As String = "")
    m_Client = InClient
    m_OuterCartonNo = InCartonNo

    If m_Client <> "" And m_OuterCartonNo <> "" Then Call GetCartonInfo()
  End Sub

  Sub Refresh()
    GetCartonInfo()
  End Sub
  ''' <summary>
  ''' An empty CommandText marks the first use; the three parameters are added once and later calls
  ''' only set their values.
  ''' </summary>
  Private Sub InitCommandText()
    'first call?
    If cmd.CommandText = "" Then
      cmd.CommandType = CommandType.StoredProcedure
      cmd.CommandText = "rf3_query_carton"
      cmd.Parameters.Add(New SqlParameter("@client", ""))
      cmd.Parameters.Add(New SqlParameter("@carton_no", ""))
      cmd.Parameters.Add(New SqlParameter("@mode", ""))
    End If
  End Sub
  ''' <summary>
  ''' Clearing first means a blank key or a failed query leaves empty values instead of those of the
  ''' previous carton; with either key blank, clearing is all it does.
  ''' </summary>
  Private Sub GetCartonInfo()
    ClearCartonInfo()

    If m_Client = "" Or m_OuterCartonNo = "" Then
    Else
      ' new db connection
      TestConnection(cmd)
      InitCommandText()

      'set the parameters
      cmd.Parameters("@client").Value = m_Client
      cmd.Parameters("@carton_no").Value = m_OuterCartonNo
      cmd.Parameters("@mode").Value = "ITEM"

      'get the item
      Try
        rdr = cmd.ExecuteReader
      Catch e1 As Exception
        GoTo DoneItem
      End Try

      Try
        ' Exit While keeps only the first row, so any further rows for the same carton are
        ' ignored.
        While rdr.Read
          m_ItemNo = rdr("item_no").ToString
          m_ItemDescription = rdr("item_description").ToString
          m_UOM = rdr("uom").ToString
          m_Grade = rdr("grade").ToString
          m_BatchNo = rdr("batch_no").ToString
          m_LotNo = rdr("lot_no").ToString
          ' Stays 0 from the clearing when ITEM returns no row.
          m_RecNum = DBLong(rdr("rec_num"))
          Exit While
        End While
      Catch e As Exception
        'just drop
      End Try

      Try
        rdr.Close()
      Catch sqle As SqlException
      End Try

' Reached both after the item row is read and after a failed ITEM query, so LOCATION always runs.
DoneItem:
      cmd.Parameters("@mode").Value = "LOCATION"

      'get the warehouse and location
      Try
        rdr = cmd.ExecuteReader
      Catch e2 As Exception
        GoTo DoneLoc
      End Try
      Try
        ' As with ITEM, only the first row is used.
        While rdr.Read
          m_Warehouse = rdr("warehouse").ToString
          m_Location = rdr("location").ToString
          m_PalletNo = rdr("pallet_no").ToString
          Exit While
        End While
      Catch e As Exception
        'just drop
      End Try
      Try
        rdr.Close()
      Catch sqle As SqlException
      End Try

DoneLoc:
      'reuse command and connection to get serialNo's
      cmd.Parameters("@mode").Value = "SERIAL"
      Try
        rdr = cmd.ExecuteReader
      Catch e3 As Exception
        GoTo DoneSerial
      End Try
      Try
        While rdr.Read
          ' The list was emptied by ClearCartonInfo, so it holds only this load's serial numbers.
          m_SerialNoList.Add(rdr("serial_no").ToString)
        End While
      Catch e As Exception
        'just drop
      End Try
      Try
        rdr.Close()
      Catch sqle As SqlException
      End Try

DoneSerial:
      cmd.Parameters("@mode").Value = "SERIAL_ASN"
      Try
        rdr = cmd.ExecuteReader
      Catch e4 As Exception
        GoTo DoneSerialAsn
      End Try
      Try
        While rdr.Read
          m_SerialNoASNList.Add(rdr("serial_no").ToString)
        End While
      Catch e As Exception
        'just drop
      End Try
      Try
        rdr.Close()
      Catch sqle As SqlException
      End Try
DoneSerialASN:

      cmd.Parameters("@mode").Value = "INNER_CARTON"
      Try
        rdr = cmd.ExecuteReader
      Catch e5 As Exception
        ' INNER_CARTON is the last query, so leaving here only skips closing a reader that never
        ' opened.
        Exit Sub
      End Try
      Try
        While rdr.Read
          m_InnerCartonNoList.Add(rdr("inner_carton_no").ToString)
        End While
      Catch e As Exception
        'just drop
      End Try
      Try
        rdr.Close()
      Catch sqle As SqlException
      End Try

    End If
  End Sub


  ''' <summary>
  ''' Resets every loaded field and list but keeps Client and OuterCartonNo, which are the lookup
  ''' keys.
  ''' </summary>
  Private Sub ClearCartonInfo()
    m_ItemNo = ""
    m_ItemDescription = ""
    m_LotNo = ""
    m_BatchNo = ""
    m_Grade = ""
    m_PalletNo = ""
    m_Warehouse = ""
    m_Location = ""
    m_RecNum = 0
    m_UOM = ""
    m_SerialNoASNList.Clear()
    m_SerialNoList.Clear()
    m_InnerCartonNoList.Clear()
  End Sub

  ''' <summary>
  ''' Changing Client does not reload; set OuterCartonNo after it to query with the new client.
  ''' </summary>
  Property Client() As String
    Get
      Client = m_Client
    End Get
    Set(ByVal Value As String)
      m_Client = Value
    End Set
  End Property
  Private m_Client As String

  ''' <summary>
  ''' Setting the carton number reloads everything straight away, even when the value has not
  ''' changed.
  ''' </summary>
  Property OuterCartonNo() As String
    Get
      OuterCartonNo = m_OuterCartonNo
    End Get
    Set(ByVal Value As String)
      m_OuterCartonNo = Value
      Call GetCartonInfo()
    End Set
  End Property
  Private m_OuterCartonNo As String

  ''' <summary>
  ''' This setter and the setters below change only the cached value, and the next load overwrites
  ''' them.
  ''' </summary>
  Property ItemNo() As String
    Get
      ItemNo = m_ItemNo
    End Get
    Set(ByVal Value As String)
      m_ItemNo = Value
    End Set
  End Property
  Private m_ItemNo As String

  Property ItemDescription() As String
    Get
      ItemDescription = m_ItemDescription
    End Get
    Set(ByVal Value As String)
      m_ItemDescription = Value
    End Set
  End Property
  Private m_ItemDescription As String

  Property UOM() As String
    Get
      UOM = m_UOM
    End Get
    Set(ByVal Value As String)
      m_UOM = Value
    End Set
  End Property
  Private m_UOM As String

  Property Grade() As String
    Get
      Grade = m_Grade
    End Get
    Set(ByVal Value As String)
      m_Grade = Value
    End Set
  End Property
  Private m_Grade As String

  Property BatchNo() As String
    Get
      BatchNo = m_BatchNo
    End Get
    Set(ByVal Value As String)
      m_BatchNo = Value
    End Set
  End Property
  Private m_BatchNo As String

  Property LotNo() As String
    Get
      LotNo = m_LotNo
    End Get
    Set(ByVal Value As String)
      m_LotNo = Value
    End Set
  End Property
  Private m_LotNo As String

  Property RecNum() As Long
    Get
      Return m_RecNum
    End Get
    Set(ByVal Value As Long)
      m_RecNum = Value
    End Set
  End Property
  Private m_RecNum As Long

  Property Warehouse() As String
    Get
      Warehouse = m_Warehouse
    End Get
    Set(ByVal Value As String)
      m_Warehouse = Value
    End Set
  End Property
  Private m_Warehouse As String

  Property Location() As String
    Get
      Location = m_Location
    End Get
    Set(ByVal Value As String)
      m_Location = Value
    End Set
  End Property
  Private m_Location As String

  Property PalletNo() As String
    Get
      PalletNo = m_PalletNo
    End Get
    Set(ByVal Value As String)
      m_PalletNo = Value
    End Set
  End Property
  Private m_PalletNo As String

  ''' <summary>
  ''' Returns the live list, which GetCartonInfo clears and refills in place, so a reference held by
  ''' a caller changes on each load.
  ''' </summary>
  ReadOnly Property SerialNoASNList() As ArrayList
    Get
      Return m_SerialNoASNList
    End Get
  End Property
  Private m_SerialNoASNList As New ArrayList

  ReadOnly Property SerialNoList() As ArrayList
    Get
      Return m_SerialNoList
    End Get
  End Property
  Private m_SerialNoList As New ArrayList

  ReadOnly Property InnerCartonNoList() As ArrayList
    Get
      Return m_InnerCartonNoList
    End Get
  End Property
  Private m_InnerCartonNoList As New ArrayList


End Class
