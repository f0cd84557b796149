Option Explicit On
Imports System.Data.SqlClient

''' <summary>
''' Holds the signed-in operator's profile. Setting UserID to a new non-blank value loads it from
''' the database, and blanking UserID logs the operator out and clears it.
''' </summary>
Public Class clsUserProfile
    'Declare data elements associated with logging in the user or changing warehouse
    ' = Commands and Readers
    Dim cmd As New SqlCommand
    Dim cmd2 As New SqlCommand
    Dim rdr As SqlDataReader
    'Fields
    Dim m_UserID As String
    Dim m_UserName As String
    Dim m_UserGroup As String
    Dim m_UserAccessLevel As Integer
    Dim m_UserType As String
    Dim m_Warehouse As String
    Dim m_WarehouseInfo As New clsWarehouse
    Dim m_PasswordPlaintext As String
    Dim m_PasswordEncrypted As String
    Dim m_TaskAllowedList As New ArrayList
    Dim m_ReceiptStationAllowedList As New ArrayList
    Dim m_DespatchStationAllowedList As New ArrayList
    Dim m_ClientAllowedList As New ArrayList
    Dim m_WarehouseAllowedList As New ArrayList
    Dim m_ReceiptStation As String
    Dim m_DespatchStation As String
    Dim m_SqlStatus As String
    Dim m_SqlMsg As String
    Dim m_Language As String
    Dim m_MobileLocation As String
    Dim m_MobilePalletNo As String
    Dim m_MobileFlag As Boolean
    Dim m_DateFormat As String

    Public Property UserID() As String
        Get
            Return m_UserID
        End Get
        Set(ByVal Value As String)
            ' Assigning the current ID again does nothing, so to reload the same operator, set
            ' UserID to "" first and then set it back.
            If Value <> m_UserID Then
                If Value <> "" Then
                    'If user has changed then get the user profile info
                    m_UserID = Value
                    GetUserProfile()
                Else
                    'If user blanks then logout so user info records not left open
                    LogOutUser()
                    ClearUserProfile()
                    m_UserID = ""
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property UserName() As String
        Get
            Return m_UserName
        End Get
    End Property
    Public Property Warehouse() As String
        Get
            Return m_Warehouse
        End Get
        Set(ByVal Value As String)
            ' Setting the warehouse also reloads WarehouseInfo, but the station lists are not
            ' rebuilt and the current stations are kept unchanged.
            m_Warehouse = Value
            m_WarehouseInfo.Warehouse = Value
        End Set
    End Property
    Public ReadOnly Property WarehouseInfo() As clsWarehouse
        Get
            Return m_WarehouseInfo
        End Get
    End Property
    Public Property ReceiptStation() As String
        Get
            Return m_ReceiptStation
        End Get
        Set(ByVal Value As String)
            ' A station that is not allowed is ignored and the previous station stays. The check
            ' uses the current warehouse, so set Warehouse before the station.
            If ReceiptStationAllowed(Value) Then m_ReceiptStation = Value
        End Set
    End Property
    Public Property DespatchStation() As String
        Get
            Return m_DespatchStation
        End Get
        Set(ByVal Value As String)
            If DespatchStationAllowed(Value) Then m_DespatchStation = Value
        End Set
    End Property
    Public ReadOnly Property UserGroup() As String
        Get
            Return m_UserGroup

        End Get
    End Property
    Public ReadOnly Property UserAccessLevel() As Integer
        Get
            Return m_UserAccessLevel
        End Get
    End Property
    Public ReadOnly Property UserType() As String
        Get
            Return m_UserType
        End Get
    End Property
    Public ReadOnly Property Language() As String
        Get
            Return m_Language
        End Get
    End Property
    Public ReadOnly Property TaskAllowedList() As ArrayList
        Get
            Return m_TaskAllowedList
        End Get
    End Property
    Public ReadOnly Property ClientAllowedList() As ArrayList
        Get
            Return m_ClientAllowedList
        End Get
    End Property
    Public ReadOnly Property ReceiptStationAllowedList() As ArrayList
        Get
            Return m_ReceiptStationAllowedList
        End Get
    End Property
    Public ReadOnly Property DespatchStationAllowedList() As ArrayList
        Get
            Return m_DespatchStationAllowedList
        End Get
    End Property
    Public ReadOnly Property WarehouseAllowedList() As ArrayList
        Get
            Return m_WarehouseAllowedList
        End Get
    End Property
    Public Function TaskAllowed(ByVal InTaskType As TaskType) As Boolean
        Dim TaskType As String
        'Determines if the logged in user is allowed to run InTaskType
        TaskType = Chr(InTaskType)
        ' ArrayList.IndexOf uses Equals, so this is an exact, case-sensitive string match.
        If m_TaskAllowedList.IndexOf(TaskType) >= 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function TaskAllowed(ByVal InTaskType As String) As Boolean
        'Determines if the logged in user is allowed to run InTaskType
        If m_TaskAllowedList.IndexOf(InTaskType) >= 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function DespatchStationAllowed(ByVal InDespatchStation As String) As Boolean
        'Determines if despatch station is in despatch list for the user current warehouse
        If m_DespatchStationAllowedList.IndexOf(m_Warehouse & "|" & InDespatchStation) >= 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ReceiptStationAllowed(ByVal InReceiptStation As String) As Boolean
        'Determines if receipt station is in receipt list for the user current warehouse
        If m_ReceiptStationAllowedList.IndexOf(m_Warehouse & "|" & InReceiptStation) >= 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ClientAllowed(ByVal InClient As String) As Boolean
        'Determines if operator can run client InClient
        If m_ClientAllowedList.IndexOf(InClient) >= 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The command is built on the first call only. Later calls reuse it and refresh only the input
    ''' values.
    ''' </summary>
    Public Function GetRelocateMobileLocation(ByVal InClient As String) As Boolean
        ' These are reset first so that a failed call leaves the location and pallet blank.
        m_MobileFlag = False
        m_MobileLocation = ""
        m_MobilePalletNo = ""
        modSQL2K.TestConnection(cmd2)
        If cmd2.CommandText = "" Then
            cmd2.CommandType = CommandType.StoredProcedure
            cmd2.CommandText = "rf3_relocate2_get_user_status"
            cmd2.Parameters.Add(New SqlParameter("@operator", m_UserID))
            cmd2.Parameters.Add(New SqlParameter("@warehouse", m_Warehouse))
            cmd2.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50))
            cmd2.Parameters("@sqlstatus").Direction = ParameterDirection.Output
            cmd2.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255))
            cmd2.Parameters("@sqlmsg").Direction = ParameterDirection.Output
            cmd2.Parameters.Add(New SqlParameter("@mobile_location", SqlDbType.VarChar, 50))
            cmd2.Parameters("@mobile_location").Direction = ParameterDirection.Output
            cmd2.Parameters.Add(New SqlParameter("@pallet_no", SqlDbType.VarChar, 50))
            cmd2.Parameters("@pallet_no").Direction = ParameterDirection.Output
        End If

        cmd2.Parameters("@operator").Value = m_UserID
        cmd2.Parameters("@warehouse").Value = m_Warehouse

        Try
            cmd2.ExecuteNonQuery()
            ' True only means the call did not throw. @sqlstatus and @sqlmsg are not read here.
            m_MobileFlag = True
            ' Converting a NULL output (DBNull) to String throws, which lands in the Catch and
            ' makes the flag False.
            m_MobileLocation = CType(cmd2.Parameters("@mobile_location").Value, String)
            m_MobilePalletNo = CType(cmd2.Parameters("@pallet_no").Value, String)
        Catch ex As Exception
            m_MobileFlag = False
        End Try

        Return m_MobileFlag

    End Function

    ''' <summary>
    ''' Returns "" unless the last GetRelocateMobileLocation call succeeded.
    ''' </summary>
    Public ReadOnly Property MobileLocation() As String
        Get
            If m_MobileFlag Then
                Return m_MobileLocation
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property MobilePalletNo() As String
        Get
            If m_MobileFlag Then
                Return m_MobilePalletNo
            Else
                Return ""
            End If
        End Get
    End Property
    Public ReadOnly Property DateFormat() As String
        Get
            Return m_DateFormat
        End Get
    End Property
    ''' <summary>
    ''' m_UserID is not cleared here. The date format falls back to the default, so DateFormat is
    ''' never blank after a clear.
    ''' </summary>
    Private Sub ClearUserProfile()
        ' Setting m_WarehouseInfo.Warehouse to "" here means the later assignment in
        ' GetUserProfile always counts as a change and reloads the warehouse info.
        m_UserName = ""
        m_UserGroup = ""
        m_UserAccessLevel = 0
        m_UserType = ""
        m_Warehouse = ""
        m_DespatchStation = ""
        m_ReceiptStation = ""
        m_Language = ""
        m_TaskAllowedList.Clear()
        m_DespatchStationAllowedList.Clear()
        m_ReceiptStationAllowedList.Clear()
        m_ClientAllowedList.Clear()
        m_WarehouseAllowedList.Clear()
        m_WarehouseInfo.Warehouse = ""
        m_DateFormat = "yyyy-MM-dd"
    End Sub
    ''' <summary>
    ''' Errors are swallowed so that blanking UserID always goes on to clear the profile.
    ''' </summary>
    Private Sub LogOutUser()
        Dim clogout As New SqlCommand
        TestConnection(clogout)
        'Initialise command
        clogout.CommandType = CommandType.StoredProcedure
        clogout.CommandText = "rf3_system_logout"
        clogout.Parameters.Add(New SqlParameter("@userid", m_UserID))
        ' Both outputs are InputOutput and are given "" as their starting value.
        clogout.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.VarChar, 50, ParameterDirection.InputOutput))
        clogout.Parameters("@sqlstatus").Value = ""
        clogout.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.VarChar, 255, ParameterDirection.InputOutput))
        clogout.Parameters("@sqlmsg").Value = ""

        Try
            clogout.ExecuteNonQuery()
            m_SqlStatus = CType(clogout.Parameters("@sqlstatus").Value, String)
            m_SqlMsg = CType(clogout.Parameters("@sqlmsg").Value, String)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Each stage is independent. If ExecuteReader fails, the code jumps to the next label, so the
    ''' profile can end up partly filled. The basic profile is read first because m_Warehouse is
    ''' needed for the default stations and for WarehouseInfo.
    ''' </summary>
    Private Sub GetUserProfile()
        Dim iTotal As Integer
        Dim sUser, sStation As String
        sUser = ""
        sStation = ""
        'Clear the current user info before reading current data
        ClearUserProfile()


        'Getting here means we have a valid user so get the user info to the WMS_RF3 form screen
        'To populate it we read the user info through these procedures
        ' 1: To get the user profile basic info, we read from rf3_get_user_profile
        ' 2: To get user allowed tasks, we read from rf3_get_user_allowed_tasks
        ' 3: To get user warehouses allowed rf3_get_user_warehouses
        ' 4: To get user stations rf3_get_user_station
        ' 5: To get user clients rf3_get_operator_clients

        'Test if connection exists
        '------------------------
        TestConnection(cmd)

        'Initialise command
        '-----------------
        cmd.CommandType = CommandType.StoredProcedure

        '***********************************************************************************************************
        'To get the user profile basic info, we read from rf3_get_user_profile
        'If user in table then get user info
        '-----------------------------------
        cmd.CommandText = "rf3_get_user_profile"
        cmd.Parameters.Clear()
        cmd.Parameters.Add(New SqlParameter("@userid", m_UserID))
        ' Get the profile information records for this user
        Try
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            'No Action (just exit else region)
            GoTo Read_Next
        End Try
        'Get first record only
        Try
            ' Only the first row is used.
            While rdr.Read
                m_UserName = rdr("username").ToString
                m_UserGroup = rdr("user_group").ToString
                m_UserAccessLevel = DBInt(rdr("access_lvl"))
                ' The user type is upper-cased, so comparisons against it must use upper-case
                ' values.
                m_UserType = rdr("user_type").ToString.ToUpper
                m_Warehouse = rdr("warehouse").ToString
                m_Language = rdr("language").ToString

                ' Read the logged in user's preferred date format from the rf3_user_profile table
                m_DateFormat = rdr("date_format").ToString
                ' Only these six formats are accepted. An empty, NULL or other value, such as
                ' "dd/MM/yyyy", falls back to "yyyy-MM-dd".
                If (m_DateFormat = "dd.MM.yyyy") Or _
                   (m_DateFormat = "dd-MM-yyyy") Or _
                   (m_DateFormat = "MM.dd.yyyy") Or _
                   (m_DateFormat = "MM-dd-yyyy") Or _
                   (m_DateFormat = "yyyy.MM.dd") Or _
                   (m_DateFormat = "yyyy-MM-dd") Then
                Else
                    ' if no format configured or if something other than the valid formats supported by the screen
                    ' have been configured, use the default format
                    m_DateFormat = "yyyy-MM-dd"
                End If

                Exit While
            End While
        Catch ex As Exception
        End Try
        'Close reader
        Try
            ' The reader must be closed before the next ExecuteReader on the same command, because
            ' a SqlConnection allows only one open reader without MARS.
            rdr.Close()
        Catch sqlex As SqlException
        End Try

        '***********************************************************************************************************
        '***********************************************************************************************************
        'To get user allowed tasks, we read from rf3_get_user_allowed_tasks
        'Get Operator tasks
        '------------------
Read_Next:
        cmd.CommandText = "rf3_get_user_allowed_tasks"
        ' The parameters are cleared because each procedure takes a different set.
        cmd.Parameters.Clear()
        cmd.Parameters.Add(New SqlParameter("@operator", m_UserID))
        ' Get the task records for this user
        Try
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            'No Action (just exit else region)
            GoTo Read_Next2
        End Try
        ' Add tasks to the allowed list
        Try
            While rdr.Read
                m_TaskAllowedList.Add(rdr("task_id").ToString)
            End While
        Catch ex As Exception
        End Try
        'Close reader
        Try
            rdr.Close()
        Catch sqlex As SqlException
        End Try
        'Get Operator Warehouse List
        '------------------
Read_Next2:
        ' There is no Parameters.Clear here, so this procedure receives the @operator parameter
        ' left by the previous stage.
        cmd.CommandText = "rf3_get_user_warehouses"
        ' Get the warehouse records for this user
        Try
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            'No Action (just exit else region)
            GoTo Read_Next3
        End Try
        ' Add warehouses to the allowed list
        Try
            While rdr.Read
                m_WarehouseAllowedList.Add(rdr("warehouse").ToString)
            End While
        Catch ex As Exception
        End Try
        'Close reader
        Try
            rdr.Close()
        Catch sqlex As SqlException
        End Try

        '***********************************************************************************************************
        'To get user allowed Despatch and receipt stations, we read from rf3_get_user_station
        'Get Operator stations
        '---------------------
Read_Next3:
        cmd.CommandText = "rf3_get_user_station"
        cmd.Parameters.Clear()
        ' Rows for station type "C" fill the receipt list. The same command is rerun with "D" for
        ' the despatch list.
        cmd.Parameters.Add(New SqlParameter("@station_type", "C"))
        cmd.Parameters.Add(New SqlParameter("@operator", m_UserID))
        ' These are reset so that a station stays blank when no row matches the current warehouse.
        m_ReceiptStation = ""
        m_DespatchStation = ""
        ' Get the station records for this user
        Try
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            'No Action (just exit else region)
            GoTo Read_Next4
        End Try

        ' Create the receipt list & set default receipt station for warehouse to last found one
        Try
            While rdr.Read
                'Build list
                sUser = rdr("warehouse").ToString
                sStation = rdr("station").ToString

                ' Stations for every warehouse are kept, so ReceiptStationAllowed still works
                ' after a warehouse change.
                m_ReceiptStationAllowedList.Add(sUser & "|" & sStation)

                ' The default is the last matching row. For example, rows W1|R01 and W1|R02 with
                ' warehouse W1 give R02.
                If sUser = m_Warehouse Then
                    m_ReceiptStation = sStation
                End If
            End While
        Catch ex As Exception
        End Try
        'Close reader
        Try
            rdr.Close()
        Catch sqlex As SqlException
        End Try


Read_Next4:
        'Get Despatch Station
        '-------------------
        cmd.Parameters("@station_type").Value = "D"
        ' Get the station records for this user
        Try
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            'No Action (just exit else region)
            GoTo Read_Next5
        End Try

        ' Create the despatch list & set default despatch station for warehouse to last found one
        Try
            While rdr.Read
                'Build list
                sUser = rdr("warehouse").ToString
                sStation = rdr("station").ToString

                m_DespatchStationAllowedList.Add(sUser & "|" & sStation)

                If sUser = m_Warehouse Then
                    m_DespatchStation = sStation
                End If
            End While
        Catch ex As Exception
        End Try
        'Close reader
        Try
            rdr.Close()
        Catch sqlex As SqlException
        End Try

Read_Next5:
        'Get Warehouse Info
        '-------------------
        m_WarehouseInfo.Warehouse = m_Warehouse

        'Get Operator Client List
        '------------------------
        cmd.CommandText = "rf3_get_operator_clients"
        cmd.Parameters.Clear()
        cmd.Parameters.Add(New SqlParameter("@operator", m_UserID))
        cmd.Parameters.Add(New SqlParameter("@task_id", ""))
        iTotal = 0
        ' Get the client records for this user
        Try
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            'No Action (just exit else region)
            GoTo Read_Next6
        End Try
        ' Add clients to the allowed list
        Try
            While rdr.Read
                m_ClientAllowedList.Add(rdr("client").ToString)
            End While
        Catch ex As Exception
        End Try
        'Close reader
        Try
            rdr.Close()
        Catch sqlex As SqlException
        End Try

        '*************************************************************
        ' Update the last user login in the local db
        '*************************************************************
Read_Next6:
        ' Every path reaches this line, so LAST_USER is written to the local database even when
        ' all queries failed. It is not inside a Try.
        modSQLCE.CE_SYSTEM_CONFIG_UpdateValue("LAST_USER", m_UserID)


    End Sub

End Class
