Public Class clsLocation

#Region "class_local_declarations"

    Private cmd As New SqlClient.SqlCommand                         'query_location
    Private cmd2 As New SqlClient.SqlCommand                        'mobile_find_location
    ''' <summary>
    ''' Shared by GetLocationInfo, LadenWeight, PalletList and PalletCount, so each query replaces
    ''' the reader left by the one before.
    ''' </summary>
    Private rdr As SqlClient.SqlDataReader

    ''' <summary>
    ''' Set True as soon as a row arrives in GetLocationInfo, before its columns are read, and reset
    ''' to False by ClearLocationInfo.
    ''' </summary>
    Private m_LocationExists As Boolean
    Private m_Warehouse As String
    Private m_Location As String
    Private m_LocationWithCheckdigit As String
    Private m_Zone As String
    Private m_Aisle As String
    Private m_Bay As String
    Private m_Level As String
    Private m_Slot As String
    Private m_CheckDigit As String
    Private m_ZoneType As String
    Private m_StorageType As String
    Private m_PickHoldType As String
    Private m_AvailStatus As String
    Private m_BondedStatus As String
    Private m_AllocatedStatus As String
    ''' <summary>
    ''' The Phy* dimensions and the plain Height/Width/Depth/Volume come from separate columns and
    ''' hold -1 after a failed or empty lookup.
    ''' </summary>
    Private m_PhyHeight As Single
    Private m_PhyWidth As Single
    Private m_PhyDepth As Single
    Private m_PhyVolume As Single
    Private m_Height As Single
    Private m_Width As Single
    Private m_Depth As Single
    Private m_Volume As Single
    Private m_Weight As Single
    ''' <summary>
    ''' Holds -1 when not read, as do PalletLimit and SKUPalletLimit.
    ''' </summary>
    Private m_MultiSKU As Integer
    Private m_PalletLimit As Integer
    Private m_SKUPalletLimit As Integer

#End Region 'class_local_declarations

#Region "Property Routines"

    Public Property Warehouse() As String
        Get
            Return m_Warehouse
        End Get
        Set(ByVal Value As String)
            m_Warehouse = Value
        End Set
    End Property

    Public Property Location() As String
        Get
            Return m_Location
        End Get
        Set(ByVal Value As String)
            ' A found row replaces m_Location with the row's location column; if nothing is found,
            ' the value just assigned stays.
            m_Location = Value
            m_LocationWithCheckdigit = ""
            GetLocationInfo(m_Location, False)
        End Set
    End Property

    Public WriteOnly Property LocationWithCheckdigit() As String
        Set(ByVal Value As String)
            ' m_Location stays empty unless the lookup finds a row, so LadenWeight, PalletList and
            ' PalletCount then query with an empty location.
            m_Location = ""
            m_LocationWithCheckdigit = Value
            GetLocationInfo(m_LocationWithCheckdigit, True)
        End Set
    End Property

#End Region 'Property Routines

#Region "class_local_routines"

    ''' <summary>
    ''' Resets every looked-up field but leaves m_Warehouse and m_Location alone, because those are
    ''' the inputs of the lookup that follows.
    ''' </summary>
    Private Sub ClearLocationInfo()
        m_Zone = ""
        m_Aisle = ""
        m_Bay = ""
        m_Level = ""
        m_Slot = ""
        m_CheckDigit = ""

        m_ZoneType = ""
        m_StorageType = ""
        m_PickHoldType = ""
        m_AvailStatus = ""
        ' -1 marks a number that was not read, so it can be told apart from a real zero; a new
        ' object shows 0 until its first lookup.
        m_PhyHeight = -1
        m_PhyWidth = -1
        m_PhyDepth = -1
        m_PhyVolume = -1
        m_Height = -1
        m_Width = -1
        m_Depth = -1
        m_Volume = -1
        m_Weight = -1
        m_BondedStatus = ""
        m_AllocatedStatus = ""
        m_MultiSKU = -1
        m_PalletLimit = -1
        m_SKUPalletLimit = -1

        m_LocationExists = False
    End Sub

    Private Sub InitCommandText()
        ' Both commands are rebuilt together whenever either has no command text, which also
        ' resets every parameter to its initial value.
        If cmd.CommandText = "" _
        Or cmd2.CommandText = "" _
        Then
            'Prepare the query_location command
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_query_location"
            cmd.Parameters.Clear()
            cmd.Parameters.Add(New SqlClient.SqlParameter("@warehouse", ""))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@location", ""))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@client", ""))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@mode", ""))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@carton_method", ""))

            'Prepare the mobile_find_location command
            cmd2.CommandType = CommandType.StoredProcedure
            cmd2.CommandText = "rf3_mobile_find_location"
            cmd2.Parameters.Clear()
            cmd2.Parameters.Add(New SqlClient.SqlParameter("@client", ""))
            cmd2.Parameters.Add(New SqlClient.SqlParameter("@operator", ""))
            ' GetUnallocatedMobileLocation reads back only RETURN_VALUE and @location, so these
            ' two outputs are not copied anywhere.
            cmd2.Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.Int))
            cmd2.Parameters("@sqlstatus").Direction = ParameterDirection.Output
            cmd2.Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            cmd2.Parameters("@sqlmsg").Direction = ParameterDirection.Output
            cmd2.Parameters.Add(New SqlClient.SqlParameter("@warehouse", ""))
            cmd2.Parameters.Add(New SqlClient.SqlParameter("@location", SqlDbType.NVarChar, 255))
            cmd2.Parameters("@location").Direction = ParameterDirection.Output
            ' Stays "Y" on every run, because no code here changes it.
            cmd2.Parameters.Add(New SqlClient.SqlParameter("@book_flag", "Y"))
            cmd2.Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            cmd2.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End If
    End Sub

    Private Sub GetLocationInfo(ByVal InLocationInput As String, ByVal InCheckdigitFlag As Boolean)
        Dim PhysDimensions As String = ""
        Dim ExtraInfo As String = ""

        ' Clearing first means a failed query leaves the defaults, not the values of the previous
        ' location.
        ClearLocationInfo()

        'Prepare the query_location command
        TestConnection(cmd)

        InitCommandText()
        cmd.Parameters("@warehouse").Value = m_Warehouse
        cmd.Parameters("@location").Value = InLocationInput             'could be Location without checkdigit or LocationWithCheckdigit
        If InCheckdigitFlag Then
            cmd.Parameters("@mode").Value = "LOCATION_INFO_CHECKDIGIT"
        Else
            cmd.Parameters("@mode").Value = "LOCATION_INFO"
        End If
        Try
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            ' With no reader to close, the fields stay as ClearLocationInfo left them and
            ' LocationExists stays False.
            Exit Sub
        End Try

        Try
            ' Only the first row is used; Exit While drops any further rows.
            While rdr.Read
                'Capture status from query_location
                m_LocationExists = True
                ' After a checkdigit lookup this gives m_Location the location as the row's
                ' location column holds it, which the later queries then use.
                m_Location = rdr("location").ToString

                m_Zone = rdr("zone").ToString
                m_Aisle = rdr("aisle").ToString
                m_Bay = rdr("bay").ToString
                m_Level = rdr("level").ToString
                m_Slot = rdr("slot").ToString
                m_CheckDigit = rdr("checkdigit").ToString

                m_ZoneType = rdr("zone_type").ToString
                m_StorageType = rdr("storage").ToString
                m_PickHoldType = rdr("pick_hold").ToString
                m_AvailStatus = rdr("status").ToString

                ' An exception in any column read ends the loop with the fields read so far kept
                ' and LocationExists already True.
                m_PhyHeight = DBSingle(rdr("phy_height"))
                m_PhyWidth = DBSingle(rdr("phy_width"))
                m_PhyDepth = DBSingle(rdr("phy_depth"))
                m_PhyVolume = DBSingle(rdr("phy_volume"))

                m_Height = DBSingle(rdr("height"))
                m_Width = DBSingle(rdr("width"))
                m_Depth = DBSingle(rdr("depth"))
                m_Volume = DBSingle(rdr("volume"))

                m_Weight = DBSingle(rdr("weight"))
                m_BondedStatus = rdr("bonded").ToString
                m_AllocatedStatus = rdr("allocated").ToString
                m_MultiSKU = CInt2(rdr("multi_sku").ToString)
                m_PalletLimit = CInt2(rdr("pallet_unit").ToString)
                m_SKUPalletLimit = CInt2(rdr("sku_pallet_unit").ToString)
                Exit While
            End While

        Catch ex As Exception
            'Exit 
        End Try

        Try
            ' This runs only after ExecuteReader succeeded, because the earlier failure path
            ' exits, so rdr here is the reader from this query.
            rdr.Close()
        Catch sqlEx As SqlClient.SqlException
            'Error closing dr - already closed.
        End Try
    End Sub

#End Region 'class_local_routines

#Region "Property Routines"

    Public ReadOnly Property Zone() As String
        Get
            Return m_Zone
        End Get
    End Property

    Public ReadOnly Property Aisle() As String
        Get
            Return m_Aisle
        End Get
    End Property

    Public ReadOnly Property Bay() As String
        Get
            Return m_Bay
        End Get
    End Property

    Public ReadOnly Property Level() As String
        Get
            Return m_Level
        End Get
    End Property

    Public ReadOnly Property Slot() As String
        Get
            Return m_Slot
        End Get
    End Property

    Public ReadOnly Property ZoneType() As String
        Get
            Return m_ZoneType
        End Get
    End Property

    Public ReadOnly Property StorageType() As String
        Get
            Return m_StorageType
        End Get
    End Property

    Public ReadOnly Property PickHoldType() As String
        Get
            Return m_PickHoldType
        End Get
    End Property

    Public ReadOnly Property AvailStatus() As String
        Get
            Return m_AvailStatus
        End Get
    End Property

    Public ReadOnly Property BondedStatus() As String
        Get
            Return m_BondedStatus
        End Get
    End Property

    Public ReadOnly Property AllocatedStatus() As String
        Get
            Return m_AllocatedStatus
        End Get
    End Property

    Public ReadOnly Property PhyHeight() As Single
        Get
            Return m_PhyHeight
        End Get
    End Property

    Public ReadOnly Property PhyWidth() As Single
        Get
            Return m_PhyWidth
        End Get
    End Property

    Public ReadOnly Property PhyDepth() As Single
        Get
            Return m_PhyDepth
        End Get
    End Property

    Public ReadOnly Property PhyVolume() As Single
        Get
            Return m_PhyVolume
        End Get
    End Property

    Public ReadOnly Property Height() As Single
        Get
            Return m_Height
        End Get
    End Property

    Public ReadOnly Property Width() As Single
        Get
            Return m_Width
        End Get
    End Property

    Public ReadOnly Property Depth() As Single
        Get
            Return m_Depth
        End Get
    End Property

    Public ReadOnly Property Volume() As Single
        Get
            Return m_Volume
        End Get
    End Property

    Public ReadOnly Property Weight() As Single
        Get
            Return m_Weight
        End Get
    End Property

    Public ReadOnly Property MultiSku() As Integer
        Get
            Return m_MultiSKU
        End Get
    End Property

    Public ReadOnly Property PalletLimit() As Integer
        Get
            Return m_PalletLimit
        End Get
    End Property

    ''' <summary>
    ''' Returns the Integer field as text, so a value that was not read comes back as "-1".
    ''' </summary>
    Public ReadOnly Property SKUPalletLimit() As String
        Get
            Return m_SKUPalletLimit
        End Get
    End Property

    Public ReadOnly Property LocationExists() As Boolean
        Get
            Return m_LocationExists
        End Get
    End Property

#End Region 'Property Routines

#Region "class_public_routines"

    Public Function LadenWeight() As Double
        ' Stays -1 when the query fails or returns no row.
        Dim laden_weight As Double = -1

        'Prepare the LADEN_WEIGHT query_location command
        TestConnection(cmd)

        InitCommandText()
        cmd.Parameters("@warehouse").Value = m_Warehouse
        ' Uses the location from the last lookup, which is empty after a checkdigit lookup that
        ' found nothing.
        cmd.Parameters("@location").Value = m_Location
        cmd.Parameters("@mode").Value = "LADEN_WEIGHT"
        Try
            rdr = cmd.ExecuteReader()
            While rdr.Read
                'Capture status from query_location
                laden_weight = rdr("laden_weight")
                Exit While
            End While

        Catch ex As Exception
            'Exit 
        End Try

        Try
            ' When ExecuteReader throws, rdr is Nothing on the first query or still the reader of
            ' an earlier one, hence the check.
            If rdr IsNot Nothing Then rdr.Close()
        Catch sqlEx As SqlClient.SqlException
            'Error closing dr - already closed.
        End Try

        Return laden_weight
    End Function

    ''' <summary>
    ''' Uses the InWarehouse argument rather than the Warehouse property and changes none of this
    ''' object's location fields; the found location comes back through OutLocation.
    ''' </summary>
    Public Function GetUnallocatedMobileLocation( _
    ByVal InClient As String, ByVal InWarehouse As String, _
    ByRef OutLocation As String _
    ) As Integer
        ' -888 is what the caller gets when ExecuteNonQuery throws.
        Dim m_Retval As Integer = -888

        TestConnection(cmd2)

        InitCommandText()
        cmd2.Parameters("@client").Value = InClient
        cmd2.Parameters("@operator").Value = g_UserProfile.UserID
        cmd2.Parameters("@warehouse").Value = InWarehouse
        Try
            cmd2.ExecuteNonQuery()
            m_Retval = cmd2.Parameters("RETURN_VALUE").Value
        Catch ex As Exception
            'Error - m_Retval is initialised under WMS return code to -888
        End Try

        ' Read even after a failure; Convert.ToString turns Nothing or DBNull into an empty
        ' string, so OutLocation is then "".
        OutLocation = Convert.ToString(cmd2.Parameters("@location").Value)

        Return m_Retval
    End Function

    ''' <summary>
    ''' Every row adds one pallet number, so a failure part-way through returns the pallets read
    ''' before it, and a failure before the first row returns an empty list.
    ''' </summary>
    Public Function PalletList() As List(Of String)
        Dim pallet_list As New List(Of String)

        TestConnection(cmd)

        InitCommandText()
        cmd.Parameters("@warehouse").Value = m_Warehouse
        cmd.Parameters("@location").Value = m_Location
        cmd.Parameters("@mode").Value = "PALLET"
        Try
            rdr = cmd.ExecuteReader
            While rdr.Read
                pallet_list.Add(rdr("pallet_no").ToString)
            End While

        Catch ex As Exception
            'Exit 
        End Try

        Try
            If rdr IsNot Nothing Then rdr.Close()
        Catch sqlEx As SqlClient.SqlException
            'Error closing dr - already closed.
        End Try

        Return pallet_list
    End Function

    Public Function PalletCount() As Integer
        ' 0 is returned both for a failed query and for a location that has no pallets, so the two
        ' cases cannot be told apart.
        Dim pallet_count As Integer = 0

        TestConnection(cmd)

        InitCommandText()
        cmd.Parameters("@warehouse").Value = m_Warehouse
        cmd.Parameters("@location").Value = m_Location
        cmd.Parameters("@mode").Value = "PALLET_COUNT"
        Try
            rdr = cmd.ExecuteReader()
            While rdr.Read
                ' Only the first row's pallet_count is taken.
                pallet_count = rdr("pallet_count")
                Exit While
            End While

        Catch ex As Exception
            'Exit 
        End Try

        Try
            If rdr IsNot Nothing Then rdr.Close()
        Catch sqlEx As SqlClient.SqlException
            'Error closing dr - already closed.
        End Try

        Return pallet_count
    End Function

    ''' <summary>
    ''' Does no lookup; strings stay Nothing and numbers 0 until Location or LocationWithCheckdigit
    ''' is set.
    ''' </summary>
    Public Sub New()
    End Sub

#End Region 'class_public_routines

End Class
