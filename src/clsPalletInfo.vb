' Loads a pallet's status, location, dimensions and contents from the stored procedure
' rf3_query_pallet, calling it once per @mode value through one shared SqlCommand and reader.
' GetPalletInfo clears every loaded field, then runs the modes in a fixed order (CLIENT when no
' client is set, PL_STATUS, CARTON, SERIAL, ASSIGNED_PUTAWAY_LOCATION, CARTON_ASN_NO, ITEM_STD),
' and runs the list-filling modes only when their bit is set in ListProcessingMode. A load is
' started by the string constructor, by Refresh and by the PalletNo setter, so the mask and client
' must be set before the pallet number to apply to it. A query that fails to execute leaves its
' fields at their cleared values, and one that fails mid-read keeps what it read before the
' failure. FirstClient and LadenWeight are one-off queries on the same command that leave the
' loaded fields as they are, and clsPalletInfo_ItemCarton holds one item/carton pair from a CARTON
' row.
Imports System.Data.SqlClient

Public Class clsPalletInfo

#Region "Class-wide variables"

    ''' <summary>
    ''' Command and reader are shared by every query in the class, so each reader is closed before
    ''' the next ExecuteReader on this command.
    ''' </summary>
    Private cmd As New SqlClient.SqlCommand
    Private rdr As SqlClient.SqlDataReader
    ''' <summary>
    ''' Set only by the PL_STATUS query and reset to False by ClearPalletInfo, so it stays False
    ''' when that query fails or returns no rows.
    ''' </summary>
    Private m_PalletExists As Boolean = False

#End Region

#Region "Pallet Info Properties"

    Private m_PalletNo As String
    Private m_Pallet As String
    Private m_Client As String
    Private m_State As String
    Private m_Warehouse As String
    Private m_Location As String
    Private m_Zone As String
    Private m_LocationType As String
    Private m_ZoneType As String
    Private m_MediaHeight As Double
    Private m_MediaWidth As Double
    Private m_MediaDepth As Double
    Private m_MediaWeight As Double
    Private m_MediaVolume As Double
    Private m_CargoHeight As Double
    Private m_CargoWidth As Double
    Private m_CargoDepth As Double
    Private m_CargoWeight As Double
    Private m_CargoVolume As Double
    Private m_PalletHeight As Double
    Private m_PalletWidth As Double
    Private m_PalletDepth As Double
    Private m_PalletWeight As Double
    Private m_PalletVolume As Double
    Private m_PL_Status As String
    Private m_AssignedPutawayLocation As String
    Private m_CartonNoList As New ArrayList
    Private m_SerialNoList As New ArrayList
    Private m_CartonASNNoList As New ArrayList
    ''' <summary>
    ''' Filled by the ITEM_STD query rather than by a query of its own, so it stays empty unless the
    ''' StdItemList bit is set.
    ''' </summary>
    Private m_CartonPHNoList As New ArrayList
    Private m_StdItemList As New ArrayList
    Private m_ItemSerialList As New ArrayList
    Private m_ItemCartonList As New ArrayList
    ''' <summary>
    ''' Tested with And against ListProcessingModes; the default &amp;HFFFF has all four list bits
    ''' set, so every list query runs.
    ''' </summary>
    Private m_ListProcessingMode As Integer = &HFFFF

    ''' <summary>
    ''' Flags combine with Or: CartonNoList Or StdItemList = &amp;H9 runs the CARTON and ITEM_STD
    ''' queries and skips SERIAL and CARTON_ASN_NO. PL_STATUS and ASSIGNED_PUTAWAY_LOCATION run
    ''' whatever the mask, so None = 0 leaves only those two, plus CLIENT when no client is set.
    ''' </summary>
    Public Enum ListProcessingModes As Integer
        None = 0
        All = &HFFFF
        CartonNoList = &H1
        SerialNoList = &H2
        CartonASNNoList = &H4
        StdItemList = &H8
    End Enum

    ''' <summary>
    ''' Typed Integer, so any value is accepted, but only bits 1, 2, 4 and 8 are tested. A change
    ''' takes effect at the next load, through Refresh or the PalletNo setter.
    ''' </summary>
    Public Property ListProcessingMode() As Integer
        Get
            ListProcessingMode = m_ListProcessingMode
        End Get
        Set(ByVal Value As Integer)
            m_ListProcessingMode = Value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Loads at once with the default mask; with no argument the pallet number is empty, so the
    ''' load only clears the fields.
    ''' </summary>
    Public Sub New(Optional ByVal InPalletNo As String = "")
        m_PalletNo = InPalletNo
        GetPalletInfo()
    End Sub

    ''' <summary>
    ''' Stores the mask without loading; m_PalletNo stays Nothing, which VB compares equal to "", so
    ''' Refresh only clears until PalletNo is set.
    ''' </summary>
    Public Sub New(ByVal InListProcessingMode As ListProcessingModes)
        m_ListProcessingMode = InListProcessingMode
    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Reloads with the current pallet number, client and mask; every list is cleared first, so
    ''' indexes taken before the call no longer hold.
    ''' </summary>
    Public Sub Refresh()
        GetPalletInfo()
    End Sub

#End Region

#Region "Command text"

    ''' <summary>
    ''' The empty CommandText test makes this run once per instance, so the three named parameters
    ''' are added only once; their "" values are overwritten before each query.
    ''' </summary>
    Private Sub InitCommandText()
        If cmd.CommandText = "" Then
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_query_pallet"
            cmd.Parameters.Add(New SqlClient.SqlParameter("@client", ""))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@pallet_no", ""))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@mode", ""))
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs the mode queries top to bottom, and an execute failure jumps by GoTo to the next step's
    ''' label; the labels only mark steps, so Get_Assigned_Locn runs the SERIAL query and
    ''' Get_Assigned_Locn_1 the putaway query. Each read loop swallows its exceptions, so a bad
    ''' column stops that loop and keeps the rows taken so far.
    ''' </summary>
    Private Sub GetPalletInfo()
        Dim strCarton As String = ""
        Dim strClient As String = m_Client

        Dim tmpPalletInfo_ItemQty As clsPalletInfo_ItemQty

        ' Clearing comes before the empty-number check, so setting PalletNo to "" empties every
        ' field and list; m_Client, m_PalletNo and the mask are not reset here.
        ClearPalletInfo()

        If m_PalletNo = "" Then
            Exit Sub
        End If

        ' The named parameter lookups below need the three parameters that InitCommandText adds,
        ' so it must run before them. Only @mode changes between the queries that follow, apart
        ' from an empty client being replaced by the fetched one; pallet number stays as set here
        ' for every mode.
        TestConnection(cmd)
        InitCommandText()
        cmd.Parameters("@client").Value = m_Client
        cmd.Parameters("@pallet_no").Value = m_PalletNo

        'Get pallet client if none
        If m_Client = "" Then
            cmd.Parameters("@mode").Value = "CLIENT"
            Try
                rdr = cmd.ExecuteReader
            Catch e As Exception
                GoTo Get_PL_Status
            End Try
            Try
                ' Only the first row is read; an empty result leaves strClient at its starting
                ' value, which is then sent as @client.
                While rdr.Read
                    strClient = rdr("client").ToString
                    Exit While
                End While
            Catch e As Exception
            End Try
            Try
                rdr.Close()
            Catch ex As SqlException
            End Try
            ' The fetched client goes only into the parameter for the queries below; m_Client
            ' keeps its earlier value, so the Client property does not show it. If the CLIENT
            ' query fails to execute, the GoTo skips this line and @client keeps m_Client.
            cmd.Parameters("@client").Value = strClient
        End If

Get_PL_Status:
        cmd.Parameters("@mode").Value = "PL_STATUS"
        Try
            rdr = cmd.ExecuteReader
        Catch e As Exception
            GoTo Get_Carton_Data
        End Try
        Try
            ' Every row is read, and each row overwrites the fields, so with several rows the last
            ' one wins. ToString turns DBNull into "", so a null pl_status counts as a missing
            ' pallet.
            While rdr.Read
                m_PL_Status = rdr("pl_status").ToString
                m_State = rdr("state").ToString
                ' A non-empty status paired with state NO SUCH PALLET still gives False; any
                ' non-empty status with another state gives True.
                If m_PL_Status = "" Or _
                    m_State = "NO SUCH PALLET" Then
                    m_PalletExists = False
                Else
                    m_PalletExists = True
                End If

                m_Warehouse = rdr("warehouse").ToString
                m_Location = rdr("location").ToString
                m_LocationType = rdr("location_type").ToString
                m_Zone = rdr("zone").ToString
                m_ZoneType = rdr("zone_type").ToString
                m_PalletHeight = DBDouble(rdr("pallet_height"))
                m_PalletWidth = DBDouble(rdr("pallet_width"))
                m_PalletDepth = DBDouble(rdr("pallet_depth"))
                m_PalletWeight = DBDouble(rdr("pallet_weight"))
                m_PalletVolume = DBDouble(rdr("pallet_volume"))
                m_MediaHeight = DBDouble(rdr("media_height"))
                m_MediaWidth = DBDouble(rdr("media_width"))
                m_MediaDepth = DBDouble(rdr("media_depth"))
                m_MediaWeight = DBDouble(rdr("media_weight"))
                m_MediaVolume = DBDouble(rdr("media_volume"))
                m_CargoHeight = DBDouble(rdr("cargo_height"))
                m_CargoWidth = DBDouble(rdr("cargo_width"))
                m_CargoDepth = DBDouble(rdr("cargo_depth"))
                m_CargoWeight = DBDouble(rdr("cargo_weight"))
                m_CargoVolume = DBDouble(rdr("cargo_volume"))
            End While
        Catch e As Exception
        End Try
        Try
            rdr.Close()
        Catch ex As SqlException
        End Try

Get_Carton_Data:
        ' Runs only when bit &H1 is set; it fills both CartonNoList and ItemCartonList.
        If (m_ListProcessingMode And ListProcessingModes.CartonNoList) <> 0 Then
            cmd.Parameters("@mode").Value = "CARTON"
            Try
                rdr = cmd.ExecuteReader
            Catch e As Exception
                GoTo Get_Assigned_Locn
            End Try
            Try
                While rdr.Read
                    strCarton = rdr("carton_no").ToString
                    ' Cartons are de-duplicated here, but every row still adds an item/carton
                    ' pair: rows (item A, carton C1) and (item B, carton C1) give CartonNoList
                    ' [C1] and two ItemCartonList entries.
                    If Not m_CartonNoList.Contains(strCarton) Then m_CartonNoList.Add(strCarton)
                    Dim tmp As New clsPalletInfo_ItemCarton
                    tmp.ItemNo = rdr("item_no").ToString
                    tmp.CartonNo = strCarton
                    m_ItemCartonList.Add(tmp)
                End While
            Catch e As Exception
            End Try
            Try
                rdr.Close()
            Catch ex As SqlException
            End Try
        End If

Get_Assigned_Locn:
        ' Runs only when bit &H2 is set; it fills both SerialNoList and ItemSerialList.
        If (m_ListProcessingMode And ListProcessingModes.SerialNoList) <> 0 Then
            cmd.Parameters("@mode").Value = "SERIAL"
            Try
                rdr = cmd.ExecuteReader
            Catch e As Exception
                GoTo Get_Assigned_Locn_1
            End Try
            Try
                While rdr.Read
                    ' No de-duplication here, so a serial returned on two rows appears twice in
                    ' both lists.
                    m_SerialNoList.Add(rdr("serial_no").ToString)

                    Dim newItem As New clsPalletInfo_ItemSerial
                    newItem.ItemNo = rdr("item_no").ToString
                    newItem.SerialNo = rdr("serial_no").ToString
                    m_ItemSerialList.Add(newItem)
                End While
            Catch e As Exception
            End Try
            Try
                rdr.Close()
            Catch ex As SqlException
            End Try
        End If

Get_Assigned_Locn_1:
        ' Runs whatever the mask; only the first row's value is kept, and the cleared "" remains
        ' when there is no row.
        cmd.Parameters("@mode").Value = "ASSIGNED_PUTAWAY_LOCATION"
        Try
            rdr = cmd.ExecuteReader
        Catch e As Exception
            GoTo Get_Carton_Data_2
        End Try
        Try
            While rdr.Read
                m_AssignedPutawayLocation = rdr("assigned_putaway_location").ToString
                Exit While
            End While
        Catch e As Exception
        End Try
        Try
            rdr.Close()
        Catch ex As SqlException
        End Try

Get_Carton_Data_2:
        If (m_ListProcessingMode And ListProcessingModes.CartonASNNoList) <> 0 Then
            cmd.Parameters("@mode").Value = "CARTON_ASN_NO"
            Try
                rdr = cmd.ExecuteReader
            Catch e As Exception
                GoTo Get_Item_Std
            End Try
            Try
                While rdr.Read
                    ' Unlike CartonNoList, repeated carton numbers are kept here.
                    m_CartonASNNoList.Add(rdr("carton_no").ToString)
                End While
            Catch e As Exception
            End Try
            Try
                rdr.Close()
            Catch ex As SqlException
            End Try
        End If

Get_Item_Std:
        ' Runs only when bit &H8 is set; it fills both StdItemList and CartonPHNoList.
        If (m_ListProcessingMode And ListProcessingModes.StdItemList) <> 0 Then
            cmd.Parameters("@mode").Value = "ITEM_STD"
            Dim strContainer As String = ""
            Try
                rdr = cmd.ExecuteReader
            Catch e As Exception
                ' Ending the method here has the same effect as falling through, since this is the
                ' last query.
                Exit Sub
            End Try
            Try
                'Parse the various record sets from the result set...
                While rdr.Read
                    tmpPalletInfo_ItemQty = New clsPalletInfo_ItemQty

                    With tmpPalletInfo_ItemQty
                        .Client = rdr("client").ToString
                        .ItemNo = rdr("item_no").ToString
                        .RecNum = DBLong(rdr("rec_num"))
                        .ItemDescription = rdr("item_description").ToString
                        .QtyAvail = DBDouble(rdr("qty"))
                        .QtyRcvd = DBDouble(rdr("qty_rcvd"))
                        ' Only this column is guarded, so an absent or unreadable qty_booked gives
                        ' 0. A failure on any other column ends the loop through the outer Catch,
                        ' dropping the half-built item and any later rows.
                        Try
                            .QtyBooked = DBDouble(rdr("qty_booked"))
                        Catch e As Exception
                            .QtyBooked = 0
                        End Try
                        .UOM = rdr("uom").ToString
                        .Grade = rdr("grade").ToString
                        .LotNo = rdr("lot_no").ToString
                        .BatchNo = rdr("batch_no").ToString
                        .CustomLotNo = rdr("custom_lot_no").ToString
                        .ItemSize = rdr("item_size").ToString
                        .ItemColor = rdr("item_color").ToString
                        .ItemClass = rdr("item_class").ToString
                        .ExpiryDate = DBDate(rdr("expiry_date"))
                        .MfgDate = DBDate(rdr("mfg_date"))
                        .CatchWeight = DBDouble(rdr("catch_weight"))
                        .ItemHeight = DBDouble(rdr("item_height"))
                        .ItemWidth = DBDouble(rdr("item_width"))
                        .ItemDepth = DBDouble(rdr("item_depth"))
                        .ItemWeight = DBDouble(rdr("item_weight"))
                        .PPQPacking = rdr("ppq_packing").ToString
                        .PPQQty = DBDouble(rdr("ppq_qty"))
                        .CountryOrigin = rdr("country_origin").ToString
                        .Supplier = rdr("supplier").ToString
                        .Owner = rdr("owner").ToString
                        .UDF1 = rdr("udf1").ToString
                        .UDF2 = rdr("udf2").ToString
                        .UDF3 = rdr("udf3").ToString
                        .UDF4 = rdr("udf4").ToString
                        .UDF5 = rdr("udf5").ToString
                        strContainer = rdr("carton_no").ToString
                        ' Empty carton numbers stay on the item but are left out of
                        ' CartonPHNoList, which also skips repeats.
                        If strContainer <> "" Then
                            If Not m_CartonPHNoList.Contains(strContainer) Then m_CartonPHNoList.Add(strContainer)
                        End If
                        .CartonNo = strContainer
                        .SerCtnSkuItmType = rdr("ser_ctn_sku_itm_type").ToString
                    End With

                    ' One item per result row, in reader order; this is the index that
                    ' StdItemList, Item and StdItem take.
                    m_StdItemList.Add(tmpPalletInfo_ItemQty)
                End While
            Catch e As Exception
            End Try
            Try
                rdr.Close()
            Catch ex As SqlException
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Resets loaded data only. The lists are cleared in place, so an ArrayList obtained earlier
    ''' from a list property is emptied too.
    ''' </summary>
    Private Sub ClearPalletInfo()
        m_Pallet = ""
        m_State = ""
        m_Warehouse = ""
        m_Location = ""
        m_Zone = ""
        m_LocationType = ""
        m_ZoneType = ""
        m_MediaHeight = 0
        m_MediaWidth = 0
        m_MediaDepth = 0
        m_MediaWeight = 0
        m_MediaVolume = 0
        m_CargoHeight = 0
        m_CargoWidth = 0
        m_CargoDepth = 0
        m_CargoWeight = 0
        m_CargoVolume = 0
        m_PalletHeight = 0
        m_PalletWidth = 0
        m_PalletDepth = 0
        m_PalletWeight = 0
        m_PalletVolume = 0
        m_PL_Status = ""
        m_AssignedPutawayLocation = ""
        m_CartonNoList.Clear()
        m_ItemCartonList.Clear()
        m_SerialNoList.Clear()
        m_ItemSerialList.Clear()
        m_CartonASNNoList.Clear()
        m_StdItemList.Clear()
        m_CartonPHNoList.Clear()
        m_PalletExists = False
    End Sub

    Public Property Client() As String
        Get
            Client = m_Client
        End Get
        Set(ByVal Value As String)
            m_Client = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter reloads every time, even with the same number, and an empty number clears all
    ''' loaded data.
    ''' </summary>
    Public Property PalletNo() As String
        Get
            PalletNo = m_PalletNo
        End Get
        Set(ByVal Value As String)
            m_PalletNo = Value
            GetPalletInfo()
        End Set
    End Property

    ''' <summary>
    ''' Warehouse and Location can be set, but the next load overwrites them from PL_STATUS or
    ''' clears them.
    ''' </summary>
    Public Property Warehouse() As String
        Get
            Warehouse = m_Warehouse
        End Get
        Set(ByVal Value As String)
            m_Warehouse = Value
        End Set
    End Property

    Public Property Location() As String
        Get
            Location = m_Location
        End Get
        Set(ByVal Value As String)
            m_Location = Value
        End Set
    End Property

    Public ReadOnly Property LocationType() As String
        Get
            LocationType = m_LocationType
        End Get
    End Property

    Public ReadOnly Property Zone() As String
        Get
            Zone = m_Zone
        End Get
    End Property

    Public ReadOnly Property ZoneType() As String
        Get
            ZoneType = m_ZoneType
        End Get
    End Property

    Public ReadOnly Property State() As String
        Get
            State = m_State
        End Get
    End Property

    Public ReadOnly Property PL_Status() As String
        Get
            PL_Status = m_PL_Status
        End Get
    End Property

    Public ReadOnly Property AssignedPutawayLocation() As String
        Get
            AssignedPutawayLocation = m_AssignedPutawayLocation
        End Get
    End Property

    Public ReadOnly Property MediaHeight() As Double
        Get
            MediaHeight = m_MediaHeight
        End Get
    End Property

    Public ReadOnly Property MediaWidth() As Double
        Get
            MediaWidth = m_MediaWidth
        End Get
    End Property

    Public ReadOnly Property MediaDepth() As Double
        Get
            MediaDepth = m_MediaDepth
        End Get
    End Property

    Public ReadOnly Property MediaWeight() As Double
        Get
            MediaWeight = m_MediaWeight
        End Get
    End Property

    Public ReadOnly Property MediaVolume() As Double
        Get
            MediaVolume = m_MediaVolume
        End Get
    End Property

    Public ReadOnly Property CargoHeight() As Double
        Get
            CargoHeight = m_CargoHeight
        End Get
    End Property

    Public ReadOnly Property CargoWidth() As Double
        Get
            CargoWidth = m_CargoWidth
        End Get
    End Property

    Public ReadOnly Property CargoDepth() As Double
        Get
            CargoDepth = m_CargoDepth
        End Get
    End Property

    Public ReadOnly Property CargoWeight() As Double
        Get
            CargoWeight = m_CargoWeight
        End Get
    End Property

    Public ReadOnly Property CargoVolume() As Double
        Get
            CargoVolume = m_CargoVolume
        End Get
    End Property

    Public ReadOnly Property PalletHeight() As Double
        Get
            PalletHeight = m_PalletHeight
        End Get
    End Property

    Public ReadOnly Property PalletWidth() As Double
        Get
            PalletWidth = m_PalletWidth
        End Get
    End Property

    Public ReadOnly Property PalletDepth() As Double
        Get
            PalletDepth = m_PalletDepth
        End Get
    End Property

    Public ReadOnly Property PalletWeight() As Double
        Get
            PalletWeight = m_PalletWeight
        End Get
    End Property

    Public ReadOnly Property PalletVolume() As Double
        Get
            PalletVolume = m_PalletVolume
        End Get
    End Property

    ''' <summary>
    ''' Returns the live list, not a copy; the next load clears and refills this same instance.
    ''' </summary>
    Public ReadOnly Property SerialNoList() As ArrayList
        Get
            SerialNoList = m_SerialNoList
        End Get
    End Property

    Public ReadOnly Property CartonNoList() As ArrayList
        Get
            CartonNoList = m_CartonNoList
        End Get
    End Property

    Public ReadOnly Property CartonPHNoList() As ArrayList
        Get
            CartonPHNoList = m_CartonPHNoList
        End Get
    End Property

    Public ReadOnly Property CartonASNNoList() As ArrayList
        Get
            CartonASNNoList = m_CartonASNNoList
        End Get
    End Property

    ''' <summary>
    ''' Valid indexes for the indexers below run from 0 to count - 1; outside that range, ArrayList
    ''' raises ArgumentOutOfRangeException.
    ''' </summary>
    Public ReadOnly Property StdItemListCount() As Integer
        Get
            StdItemListCount = m_StdItemList.Count
        End Get
    End Property

    ''' <summary>
    ''' This is the default property, so an instance can be indexed directly, as info(0).
    ''' </summary>
    Default Public ReadOnly Property StdItemList(ByVal i As Integer) As clsPalletInfo_ItemQty
        Get
            Return m_StdItemList(i)
        End Get
    End Property

    ''' <summary>
    ''' Item and StdItem are other names for StdItemList.
    ''' </summary>
    Public ReadOnly Property Item(ByVal i As Integer) As clsPalletInfo_ItemQty
        Get
            Return m_StdItemList(i)
        End Get
    End Property

    Public ReadOnly Property StdItem(ByVal i As Integer) As clsPalletInfo_ItemQty
        Get
            Return m_StdItemList(i)
        End Get
    End Property

    Public ReadOnly Property ItemSerialListCount() As Integer
        Get
            ItemSerialListCount = m_ItemSerialList.Count
        End Get
    End Property

    Public ReadOnly Property ItemSerialList(ByVal i As Integer) As clsPalletInfo_ItemSerial
        Get
            Return m_ItemSerialList(i)
        End Get
    End Property

    Public ReadOnly Property ItemCartonListCount() As Integer
        Get
            ItemCartonListCount = m_ItemCartonList.Count
        End Get
    End Property

    Public ReadOnly Property ItemCartonList(ByVal i As Integer) As clsPalletInfo_ItemCarton
        Get
            Return m_ItemCartonList(i)
        End Get
    End Property

    Public ReadOnly Property PalletExists() As Boolean
        Get
            PalletExists = m_PalletExists
        End Get
    End Property

    Public Function FirstClient() As String
        FirstClient = ""

        Dim strClient As String = ""

        TestConnection(cmd)
        InitCommandText()
        cmd.Parameters("@client").Value = ""
        cmd.Parameters("@pallet_no").Value = m_PalletNo
        cmd.Parameters("@mode").Value = "CLIENT"
        Try
            rdr = cmd.ExecuteReader
        Catch e As Exception
            FirstClient = strClient
            Exit Function
        End Try
        Try
            While rdr.Read
                ' Assigned without ToString, unlike in GetPalletInfo; a DBNull fails the
                ' conversion, the Catch swallows it, and "" is returned.
                strClient = rdr("client")
                Exit While
            End While
        Catch e As Exception
        End Try
        Try
            rdr.Close()
        Catch ex As SqlException
        End Try
        FirstClient = strClient
    End Function

    ''' <summary>
    ''' Returns -1 when the LADEN_WEIGHT query fails to execute, returns no rows, or has a first
    ''' value that cannot convert to Double. It sends m_Client as set, not a client found by an
    ''' earlier CLIENT lookup.
    ''' </summary>
    Public Function LadenWeight() As Double
        LadenWeight = -1

        Dim dblLadenWeight As Double = -1

        TestConnection(cmd)
        InitCommandText()
        cmd.Parameters("@client").Value = m_Client
        cmd.Parameters("@pallet_no").Value = m_PalletNo
        cmd.Parameters("@mode").Value = "LADEN_WEIGHT"
        Try
            rdr = cmd.ExecuteReader
        Catch e As Exception
            LadenWeight = dblLadenWeight
            Exit Function
        End Try
        Try
            While rdr.Read
                ' A DBNull or non-numeric value throws here and is swallowed, leaving -1.
                dblLadenWeight = rdr("laden_weight")
                Exit While
            End While
        Catch e As Exception
        End Try
        Try
            rdr.Close()
        Catch ex As SqlException
        End Try
        LadenWeight = dblLadenWeight
    End Function

End Class

''' <summary>
''' One instance is created per CARTON row and holds that row's item number and carton number, with
''' no check on either value.
''' </summary>
Public Class clsPalletInfo_ItemCarton
    Private m_ItemNo As String
    Private m_CartonNo As String

    Public Property ItemNo() As String
        Get
            Return m_ItemNo
        End Get
        Set(ByVal value As String)
            m_ItemNo = value
        End Set
    End Property

    Public Property CartonNo() As String
        Get
            Return m_CartonNo
        End Get
        Set(ByVal value As String)
            m_CartonNo = value
        End Set
    End Property
End Class
