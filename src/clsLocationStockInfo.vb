' Queries one warehouse location through the stored procedure rf3_query_location and keeps the
' results in lists that callers read by zero-based index. A single SqlCommand is set up once with
' five parameters and reused for every mode. PALLET and ITEM always run together whenever the
' location is loaded. CARTON and STKCOUNT_PALLET run only when their own methods are called.
' Loading happens from the constructor, from Refresh and from setting Location, so Warehouse and
' Client must be set before Location if the query is to use them. Each ITEM row becomes a
' clsLocationStockInfo_ItemQty.
Imports System.Data.SqlClient

Public Class clsLocationStockInfo
  ''' <summary>
  ''' Every query in the class shares this command; its parameters are added once and only their
  ''' values change between calls.
  ''' </summary>
  Dim cmd As New SqlCommand
  ''' <summary>
  ''' Holds the reader of whichever query is running; each query closes it before the next
  ''' ExecuteReader on the same command.
  ''' </summary>
  Dim rdr As SqlDataReader

  ''' <summary>
  ''' Reruns the PALLET and ITEM queries with the current Warehouse, Location and Client; if
  ''' Warehouse or Location is empty, both lists are just cleared.
  ''' </summary>
  Public Sub Refresh()
    Call GetLocationStockInfo()
  End Sub

  ''' <summary>
  ''' Loads at once only when both warehouse and location are given, otherwise the lists start
  ''' empty; an empty client is passed to the query as it is.
  ''' </summary>
  Sub New(Optional ByVal InWarehouse As String = "", Optional ByVal InLocation As String = "", Optional ByVal InClient As String = "")
    m_Warehouse = InWarehouse
    m_Location = InLocation
    m_Client = InClient
    If m_Warehouse <> "" And m_Location <> "" Then Call GetLocationStockInfo()
  End Sub

  ''' <summary>
  ''' Changing Client or Warehouse does not reload anything; call Refresh or set Location
  ''' afterwards.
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

  Property Warehouse() As String
    Get
      Warehouse = m_Warehouse
    End Get
    Set(ByVal Value As String)
      m_Warehouse = Value
    End Set
  End Property
  Private m_Warehouse As String


  ''' <summary>
  ''' Setting Location reloads both lists straight away, even when the value has not changed.
  ''' </summary>
  Property Location() As String
    Get
      Location = m_Location
    End Get
    Set(ByVal Value As String)
      m_Location = Value
      Call GetLocationStockInfo()
    End Set
  End Property
  Private m_Location As String

  ReadOnly Property PalletListCount() As Integer
    Get
      Return m_PalletList.Count
    End Get
  End Property
  ''' <summary>
  ''' Default property, so obj(i) gives the same pallet number; valid indexes run from 0 to
  ''' PalletListCount - 1, and any other index makes the ArrayList throw.
  ''' </summary>
  Default ReadOnly Property PalletList(ByVal i As Integer) As String
    Get
      Return m_PalletList(i).ToString
    End Get
  End Property
  Private m_PalletList As New ArrayList
  ' Item, Pallet, PalletListItem and PalletList_PalletNo are other names for PalletList.
  ReadOnly Property Item(ByVal i As Integer) As String
    Get
      Return PalletList(i)
    End Get
  End Property
  ReadOnly Property Pallet(ByVal i As Integer) As String
    Get
      Return PalletList(i)
    End Get
  End Property
  ReadOnly Property PalletListItem(ByVal i As Integer) As String
    Get
      Return PalletList(i)
    End Get
  End Property
  ReadOnly Property PalletList_PalletNo(ByVal i As Integer) As String
    Get
      Return PalletList(i)
    End Get
  End Property

  ReadOnly Property ItemQtyListCount() As Integer
    Get
      Return m_ItemQtyList.Count
    End Get
  End Property
  ''' <summary>
  ''' Returns the stored object itself, so changes made through it stay in the list until the next
  ''' load replaces it.
  ''' </summary>
  ReadOnly Property ItemQtyList(ByVal i As Integer) As clsLocationStockInfo_ItemQty
    Get
      Return CType(m_ItemQtyList(i), clsLocationStockInfo_ItemQty)
    End Get
  End Property
  Private m_ItemQtyList As New ArrayList

  ''' <summary>
  ''' An empty CommandText marks a command not yet set up, so the parameters are added only on the
  ''' first call and later calls just fill their values by name.
  ''' </summary>
  Private Sub InitCommandText()

    'first call?
    If cmd.CommandText = "" Then
      cmd.CommandType = CommandType.StoredProcedure
      cmd.CommandText = "rf3_query_location"
      cmd.Parameters.Add(New SqlParameter("@warehouse", ""))
      cmd.Parameters.Add(New SqlParameter("@location", ""))
      cmd.Parameters.Add(New SqlParameter("@client", ""))
      cmd.Parameters.Add(New SqlParameter("@mode", ""))
      cmd.Parameters.Add(New SqlParameter("@carton_method", ""))
    End If
  End Sub

  Private Sub GetLocationStockInfo()
    If m_Warehouse = "" Or m_Location = "" Then
      'just clear
      m_PalletList.Clear()
      m_ItemQtyList.Clear()
      Exit Sub
    End If

    ' new db connection
    TestConnection(cmd)
    InitCommandText()

    'set the parameters
    cmd.Parameters("@warehouse").Value = m_Warehouse
    cmd.Parameters("@location").Value = m_Location
    cmd.Parameters("@client").Value = m_Client
    cmd.Parameters("@mode").Value = "PALLET"
    ' Reset because GetLocationCartonInfo may have left its own carton method on this shared
    ' parameter.
    cmd.Parameters("@carton_method").Value = ""

    Dim e1 As Exception
    Dim e2 As Exception

    ' now get some pallets
    m_PalletList.Clear()
    Try
      ' If the pallet query fails, the pallet list stays empty, the error is shown and the item
      ' query still runs.
      rdr = cmd.ExecuteReader
    Catch e1
      ErrorMsgBox(ExceptionMessage("SQL Exception", e1, cmd), "Location")
      GoTo DonePallet
    End Try

    Try
      ' A failure part-way through keeps the pallet numbers already read and shows no message.
      While rdr.Read
        m_PalletList.Add(rdr("pallet_no").ToString)
      End While
    Catch e2
      'just drop on error, leaving empty list
    End Try

    ' Closing is wrapped on its own so that a close error cannot stop the ITEM query below.
    Try
      rdr.Close()
    Catch sqle As SqlException
    End Try

' Reached both after the pallet rows are read and after a failed pallet query, so the ITEM query
' always runs with the parameters set above.
DonePallet:
    'reuse command and connection to get itemQty
    cmd.Parameters("@mode").Value = "ITEM"
    m_itemQtyList.Clear()
    Try
      rdr = cmd.ExecuteReader
    Catch e1
      ' If the item query fails, the item list stays empty and the error is shown.
      ErrorMsgBox(ExceptionMessage("SQL Exception", e1, cmd), "Location")
      Exit Sub
    End Try

    Dim item As clsLocationStockInfo_ItemQty
    Try
      ' Each row makes a new object; if reading fails part-way, the error is shown and the items
      ' read so far stay in the list.
      While rdr.Read
        item = New clsLocationStockInfo_ItemQty
        With item
          .Client = rdr("client").ToString
          .ItemNo = rdr("item_no").ToString
          .UOM = rdr("uom").ToString
          .QtyAvail = DBDouble(rdr("qty_avail"))
          .QtyBooked = DBDouble(rdr("qty_booked"))
          .ItemDescription = rdr("item_description").ToString
        End With
        m_itemQtyList.Add(item)
      End While
    Catch e2
      ErrorMsgBox(ExceptionMessage("SQL Exception", e2, cmd), "Location")
    End Try

    Try
      rdr.Close()
    Catch sqle As SqlException
    End Try

  End Sub

  Private m_CartonList As New ArrayList
  ''' <summary>
  ''' Not run by loading; call it with a carton method, then read CartonListCount and CartonList.
  ''' Unlike GetLocationStockInfo, it does not check for an empty warehouse or location and queries
  ''' with whatever is set.
  ''' </summary>
  Sub GetLocationCartonInfo(Optional ByVal InCartonMethod As String = "")
    ' new db connection
    TestConnection(cmd)
    InitCommandText()

    'set the parameters
    cmd.Parameters("@warehouse").Value = m_Warehouse
    cmd.Parameters("@location").Value = m_Location
    cmd.Parameters("@client").Value = m_Client
    cmd.Parameters("@mode").Value = "CARTON"
    cmd.Parameters("@carton_method").Value = InCartonMethod

    Dim e1 As Exception
    Dim e2 As Exception

    ' now get the cartons
    m_CartonList.Clear()
    Try
      rdr = cmd.ExecuteReader
    Catch e1
      ' If the query fails, CartonListCount is 0 and the error is shown.
      ErrorMsgBox(ExceptionMessage("SQL Exception", e1, cmd), "Location")
      Exit Sub
    End Try

    Try
      While rdr.Read
        m_CartonList.Add(rdr("carton_no").ToString)
      End While
    Catch e2
      'just drop on error, leaving empty list
    End Try

    Try
      rdr.Close()
    Catch sqle As SqlException
    End Try
  End Sub
  ReadOnly Property CartonListCount() As Integer
    Get
      Return m_CartonList.Count
    End Get
  End Property
  ReadOnly Property CartonList(ByVal i As Integer) As String
    Get
      Return m_CartonList(i).ToString
    End Get
  End Property

Private m_StockCountPalletList As New ArrayList

''' <summary>
''' Runs STKCOUNT_PALLET and returns the class's own list rather than a copy, so a later call clears
''' and refills the same ArrayList a caller may still hold; if the query fails, the emptied list is
''' returned.
''' </summary>
Function StockCountPalletList() As ArrayList

  ' new db connection
  TestConnection(cmd)
  InitCommandText()

  'set the parameters
  cmd.Parameters("@warehouse").Value = m_Warehouse
  cmd.Parameters("@location").Value = m_Location
  cmd.Parameters("@client").Value = m_Client
  cmd.Parameters("@mode").Value = "STKCOUNT_PALLET"
  ' Cleared for the same reason as in GetLocationStockInfo, since GetLocationCartonInfo shares
  ' this parameter.
  cmd.Parameters("@carton_method").Value = ""

  Dim e1 As Exception
  Dim e2 As Exception

  ' now get the pallets
  m_StockCountPalletList.Clear()
  Try
    rdr = cmd.ExecuteReader
  Catch e1
    ErrorMsgBox(ExceptionMessage("SQL Exception", e1, cmd), "Location")
    GoTo DoneRead
  End Try

  Try
    While rdr.Read
      m_StockCountPalletList.Add(rdr("pallet_no").ToString)
    End While
  Catch e2
    'just drop on error, leaving empty list
  End Try

  Try
    rdr.Close()
  Catch sqle As SqlException
  End Try

DoneRead:
  StockCountPalletList = m_StockCountPalletList
End Function

End Class
'------------------------
''' <summary>
''' One row from the ITEM mode: an item with its client, unit of measure, available and booked
''' quantity, and description.
''' </summary>
Public Class clsLocationStockInfo_ItemQty
  Property Client() As String
    Get
      Client = m_Client
    End Get
    Set(ByVal Value As String)
      m_Client = Value
    End Set
  End Property
  Private m_Client As String
  Property ItemNo() As String
    Get
      ItemNo = m_ItemNo
    End Get
    Set(ByVal Value As String)
      m_ItemNo = Value
    End Set
  End Property
  Private m_ItemNo As String
  Property UOM() As String
    Get
      UOM = m_UOM
    End Get
    Set(ByVal Value As String)
      m_UOM = Value
    End Set
  End Property
  Private m_UOM As String
  Property QtyAvail() As Double
    Get
      QtyAvail = m_QtyAvail
    End Get
    Set(ByVal Value As Double)
      m_QtyAvail = Value
    End Set
  End Property
  Private m_QtyAvail As Double
  Property QtyBooked() As Double
    Get
      QtyBooked = m_QtyBooked
    End Get
    Set(ByVal Value As Double)
      m_QtyBooked = Value
    End Set
  End Property
  Private m_QtyBooked As Double
  Property ItemDescription() As String
    Get
      ItemDescription = m_ItemDescription
    End Get
    Set(ByVal Value As String)
      m_ItemDescription = Value
    End Set
  End Property
  Private m_ItemDescription As String
End Class
