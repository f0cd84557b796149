''' <summary>
''' Holds one load summary's header fields, reads its pallet lists and records pallets on it. The commands share
''' one reader field, so each query overwrites the reader left by the one before.
''' </summary>
Public Class clsLoadSummaryInfo

#Region "Declarations"

    Private cmd1 As New SqlClient.SqlCommand            'get load_summary info command
    Private cmd2 As New SqlClient.SqlCommand            'get SO_PALLET_NO/DESPATCH_PALLET_NO list command
    Private cmd3 As New SqlClient.SqlCommand            'add new load_summary_so_pallet command
    Private cmd4 As New SqlClient.SqlCommand            'load a despatch pallet onto the truck command
    Private rdr As SqlClient.SqlDataReader

    Private m_LoadSummaryNo As String

    Private m_VehicleNo As String                       'load_summary table
    Private m_Driver As String
    Private m_Warehouse As String
    Private m_Status As String
    Private m_Route As String
    Private m_Carrier As String
    Private m_Trucker As String
    Private m_TripType As String
    Private m_LoadDate As Date
    Private m_LoadedPalletList As New List(Of String)   'despatch pallets already loaded, read by GetDespatchPalletList

    Private m_Retval As Integer                         'result of SO PALLET assigned to a LOAD SUMMARY
    Private m_SQLStatus As String
    Private m_SQLMsg As String

#End Region 'Declarations

#Region "Public Methods"

    ''' <summary>
    ''' With no number the lookup is skipped and ClearLoadSummary never runs. The string fields
    ''' then stay Nothing and LoadDate keeps the Date default instead of the cleared values.
    ''' </summary>
    Public Sub New(Optional ByVal InLoadSummaryNo As String = "")
        m_LoadSummaryNo = InLoadSummaryNo

        If m_LoadSummaryNo <> "" Then
            GetLoadSummary()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the header for m_LoadSummaryNo. Fields are cleared first, so a failed, empty or
    ''' skipped lookup leaves empty strings and a load date of 1/1/1900 rather than the previous
    ''' load's data.
    ''' </summary>
    Public Sub GetLoadSummary()
        ClearLoadSummary()

        If m_LoadSummaryNo = "" Then
            Exit Sub
        End If

        InitCommandText()
        TestConnection(cmd1)

        'Capture vehicle_no from load_summary table
        cmd1.Parameters("@load_summary_no").Value = m_LoadSummaryNo

        Try
            rdr = cmd1.ExecuteReader
        Catch ex As Exception
            ' A failure to run the query is swallowed. Callers can only see it through the
            ' cleared fields.
            Exit Sub
        End Try

        Try
            ' Only the first row is used; any further rows are ignored.
            While rdr.Read
                m_VehicleNo = rdr("vehicle_no").ToString
                m_Driver = rdr("driver").ToString
                m_Warehouse = rdr("warehouse").ToString
                m_Status = rdr("status").ToString
                ' Route is upper-cased on read, so comparisons against it need upper-case
                ' values.
                m_Route = rdr("route").ToString.ToUpper
                m_Carrier = rdr("carrier").ToString
                m_Trucker = rdr("trucker").ToString
                m_TripType = rdr("trip_type").ToString
                m_LoadDate = DBDate(rdr("load_date"))
                Exit While
            End While

        Catch ex As Exception
            'Exit - no LOAD SUMMARY REF returned
        End Try

        Try
            rdr.Close()
        Catch sqlEx As SqlClient.SqlException
            'Error closing dr - already closed.
        End Try
    End Sub

    Private Sub InitCommandText()
        ' The commands are rebuilt together whenever any one has no command text, so
        ' they are always prepared as a set.
        If cmd1.CommandText = "" Or cmd2.CommandText = "" Or cmd3.CommandText = "" Or cmd4.CommandText = "" _
        Then
            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.CommandText = "rf3_despatch_get_load_summary_info"
            cmd1.Parameters.Clear()
            cmd1.Parameters.Add(New SqlClient.SqlParameter("@load_summary_no", ""))

            cmd2.CommandType = CommandType.StoredProcedure
            cmd2.CommandText = "rf3_despatch_get_load_summary_pallets"
            cmd2.Parameters.Clear()
            cmd2.Parameters.Add(New SqlClient.SqlParameter("@load_summary_no", ""))
            cmd2.Parameters.Add(New SqlClient.SqlParameter("@pallet_type_list", ""))

            cmd3.CommandType = CommandType.StoredProcedure
            cmd3.CommandText = "rf3_despatch_add_load_summary_so_pallet"
            cmd3.Parameters.Clear()
            cmd3.Parameters.Add(New SqlClient.SqlParameter("@load_summary_no", ""))
            cmd3.Parameters.Add(New SqlClient.SqlParameter("@client", ""))
            cmd3.Parameters.Add(New SqlClient.SqlParameter("@so_pallet_no", ""))
            cmd3.Parameters.Add(New SqlClient.SqlParameter("@pallet_type", ""))
            ' The operator value is taken when the commands are first prepared. Later calls
            ' reuse it rather than reading the profile again.
            cmd3.Parameters.Add(New SqlClient.SqlParameter("@operator", g_UserProfile.UserID))
            cmd3.Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            cmd3.Parameters("@sqlstatus").Direction = ParameterDirection.InputOutput
            cmd3.Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            cmd3.Parameters("@sqlmsg").Direction = ParameterDirection.InputOutput

            ' The name RETURN_VALUE is only the key used to read the parameter back. The
            ' ReturnValue direction is what ties it to the procedure's return code.
            cmd3.Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            cmd3.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            cmd4.CommandType = CommandType.StoredProcedure
            cmd4.CommandText = "rf3_despatch_load_summary_load_pallet"
            cmd4.Parameters.Clear()
            cmd4.Parameters.Add(New SqlClient.SqlParameter("@load_summary_no", ""))
            cmd4.Parameters.Add(New SqlClient.SqlParameter("@pallet_no", ""))
            cmd4.Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
            cmd4.Parameters("@sqlstatus").Direction = ParameterDirection.InputOutput
            cmd4.Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            cmd4.Parameters("@sqlmsg").Direction = ParameterDirection.InputOutput
            cmd4.Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            cmd4.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End If
    End Sub

    ''' <summary>
    ''' 1/1/1900 is the load date callers see when nothing was loaded.
    ''' </summary>
    Private Sub ClearLoadSummary()
        m_VehicleNo = ""
        m_Driver = ""
        m_Warehouse = ""
        m_Status = ""
        m_Route = ""
        m_Carrier = ""
        m_Trucker = ""
        m_TripType = ""
        m_LoadDate = #1/1/1900#
    End Sub

#End Region 'Public Methods

#Region "Public Properties"

    Public Property LoadSummaryNo() As String
        Get
            Return m_LoadSummaryNo
        End Get
        Set(ByVal Value As String)
            ' Setting the number always reloads, and setting it to empty clears every field.
            m_LoadSummaryNo = Value
            GetLoadSummary()
        End Set
    End Property

    Public Property VehicleNo() As String
        Get
            Return m_VehicleNo
        End Get
        Set(ByVal Value As String)
            m_VehicleNo = Value
        End Set
    End Property

    Public Property Driver() As String
        Get
            Return m_Driver
        End Get
        Set(ByVal Value As String)
            m_Driver = Value
        End Set
    End Property

    Public Property Warehouse() As String
        Get
            Return m_Warehouse
        End Get
        Set(ByVal Value As String)
            m_Warehouse = Value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return m_Status
        End Get
        Set(ByVal Value As String)
            m_Status = Value
        End Set
    End Property

    Public Property Route() As String
        Get
            Return m_Route
        End Get
        Set(ByVal Value As String)
            m_Route = Value
        End Set
    End Property

    Public Property Carrier() As String
        Get
            Return m_Carrier
        End Get
        Set(ByVal Value As String)
            m_Carrier = Value
        End Set
    End Property

    Public Property Trucker() As String
        Get
            Return m_Trucker
        End Get
        Set(ByVal Value As String)
            m_Trucker = Value
        End Set
    End Property

    Public Property TripType() As String
        Get
            Return m_TripType
        End Get
        Set(ByVal Value As String)
            m_TripType = Value
        End Set
    End Property

    Public Property LoadDate() As Date
        Get
            Return m_LoadDate
        End Get
        Set(ByVal Value As Date)
            m_LoadDate = Value
        End Set
    End Property

    Public ReadOnly Property LoadedPalletList() As List(Of String)
        Get
            Return m_LoadedPalletList
        End Get
    End Property

    Public ReadOnly Property Retval() As Integer
        Get
            Return m_Retval
        End Get
    End Property

    Public ReadOnly Property SQLStatus() As String
        Get
            Return m_SQLStatus
        End Get
    End Property

    Public ReadOnly Property SQLMsg() As String
        Get
            Return m_SQLMsg
        End Get
    End Property

#End Region 'Public Properties

#Region "SO PALLET support"

    ''' <summary>
    ''' Lists SO_PALLET pallets for the load. Returns an empty list when no load number is set
    ''' or the query fails to run. A failure part-way through reading returns the pallets read
    ''' so far.
    ''' </summary>
    Public Function GetSOPalletList() As List(Of String)
        Dim SO_pallet_list As New List(Of String)

        If m_LoadSummaryNo = "" Then
            Return SO_pallet_list
        End If

        InitCommandText()
        TestConnection(cmd2)

        cmd2.Parameters("@load_summary_no").Value = m_LoadSummaryNo
        cmd2.Parameters("@pallet_type_list").Value = "SO_PALLET"

        Try
            rdr = cmd2.ExecuteReader
        Catch ex As Exception
            Return SO_pallet_list
        End Try

        Try
            While rdr.Read
                SO_pallet_list.Add(rdr("pallet_no").ToString)
            End While

        Catch ex As Exception
            'Exit 
        End Try

        Try
            rdr.Close()
        Catch sqlEx As SqlClient.SqlException
            'Error closing dr - already closed.
        End Try

        Return SO_pallet_list
    End Function

#End Region 'SO PALLET support

#Region "DESPATCH PALLET support"

    ''' <summary>
    ''' Runs the same shared command as GetSOPalletList and differs only in the pallet type
    ''' filter. The same empty-list and partial-list rules apply. The pallets already loaded
    ''' onto the truck go into LoadedPalletList.
    ''' </summary>
    Public Function GetDespatchPalletList() As List(Of String)
        Dim despatch_pallet_list As New List(Of String)

        m_LoadedPalletList.Clear()
        If m_LoadSummaryNo = "" Then
            Return despatch_pallet_list
        End If

        InitCommandText()
        TestConnection(cmd2)

        cmd2.Parameters("@load_summary_no").Value = m_LoadSummaryNo
        cmd2.Parameters("@pallet_type_list").Value = "DESPATCH_PALLET"

        Try
            rdr = cmd2.ExecuteReader
        Catch ex As Exception
            Return despatch_pallet_list
        End Try

        Try
            While rdr.Read
                despatch_pallet_list.Add(rdr("pallet_no").ToString)
                If rdr("loaded").ToString = "Y" Then m_LoadedPalletList.Add(rdr("pallet_no").ToString)
            End While

        Catch ex As Exception
            'Exit 
        End Try

        Try
            rdr.Close()
        Catch sqlEx As SqlClient.SqlException
            'Error closing dr - already closed.
        End Try

        Return despatch_pallet_list
    End Function

    ''' <summary>
    ''' Adds one SO pallet (or, with InPalletType DESPATCH_PALLET, a despatch pallet) to the
    ''' current load and returns the procedure's return code (see RunCommand).
    ''' </summary>
    Public Function AddSOPallet(ByVal InClient As String, ByVal InSOPalletNo As String, Optional ByVal InPalletType As String = "SO_PALLET") As Integer
        ' Reset first so results from an earlier call never show through an early return.
        m_Retval = 0
        m_SQLStatus = ""
        m_SQLMsg = ""

        'Make sure all inputs are present
        If m_LoadSummaryNo = "" Then
            ' -1 in both Retval and SQLStatus marks a missing load number. Client and pallet
            ' number are not checked here and go to the procedure as given.
            m_Retval = -1
            m_SQLStatus = CStr(-1)
            Return m_Retval
        End If

        InitCommandText()
        TestConnection(cmd3)

        'Add the SO PALLET to the LOAD SUMMARY
        cmd3.Parameters("@load_summary_no").Value = m_LoadSummaryNo
        cmd3.Parameters("@client").Value = InClient
        cmd3.Parameters("@so_pallet_no").Value = InSOPalletNo
        cmd3.Parameters("@pallet_type").Value = InPalletType
        Return RunCommand(cmd3)
    End Function

    ''' <summary>
    ''' Marks one despatch pallet of the current load as loaded onto the truck; the load becomes
    ''' LOADED once all its despatch pallets are. Returns the procedure's return code (see RunCommand).
    ''' </summary>
    Public Function LoadDespatchPallet(ByVal InPalletNo As String) As Integer
        InitCommandText()
        TestConnection(cmd4)

        cmd4.Parameters("@load_summary_no").Value = m_LoadSummaryNo
        cmd4.Parameters("@pallet_no").Value = InPalletNo
        Return RunCommand(cmd4)
    End Function

    ''' <summary>
    ''' Runs an update command and keeps its return code, status and message. On an exception,
    ''' Retval and SQLStatus hold the same code: -999 for a SQL exception and -998 for any other
    ''' error, with the detail in SQLMsg.
    ''' </summary>
    Private Function RunCommand(ByVal cmd As SqlClient.SqlCommand) As Integer
        Try
            rdr = cmd.ExecuteReader()
            ' Output and return values are filled only once the reader is closed.
            rdr.Close()
            m_SQLStatus = cmd.Parameters("@sqlstatus").Value.ToString
            m_SQLMsg = cmd.Parameters("@sqlmsg").Value.ToString
            m_Retval = cmd.Parameters("RETURN_VALUE").Value
        Catch sqlex As SqlClient.SqlException
            m_SQLStatus = CStr(-999)
            ' The status text "-999" is converted back to the integer -999, keeping Retval and
            ' SQLStatus equal.
            m_Retval = m_SQLStatus
            m_SQLMsg = ExceptionMessage("SQL Exception", sqlex, cmd)
        Catch ex As Exception
            m_SQLStatus = CStr(-998)
            m_Retval = m_SQLStatus
            m_SQLMsg = ExceptionMessage("Visual Basic error", ex, cmd)
        End Try

        Return m_Retval
    End Function

#End Region 'DESPATCH PALLET support

End Class
