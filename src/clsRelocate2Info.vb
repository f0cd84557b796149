''' <summary>
''' Holds an operator's relocation context (user, client, warehouse, location and pallet number) in
''' settable properties. GetUserStatus queries rf3_relocate2_get_user_status for the operator and
''' warehouse already stored in UserID and Warehouse, so both must be set before it runs.
''' </summary>
Public Class clsRelocate2Info

#Region "   C O N S T R U C T O R   &   D E S T R U C T O R"
    Public Sub New()
    End Sub
#End Region

#Region "   P R O P E R T I E S   &   M E T H O D S"
    ''' <summary>
    ''' Each instance owns one command. GetUserStatus sets its type, text and parameters directly on
    ''' it.
    ''' </summary>
    Private cmd As New SqlClient.SqlCommand

    Private rdr As SqlClient.SqlDataReader

    ''' <summary>
    ''' Builds the procedure call from the current UserID and Warehouse, then executes it as a
    ''' reader held in rdr.
    ''' </summary>
    Private Sub GetUserStatus()
        Call TestConnection(cmd)

        With cmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "rf3_relocate2_get_user_status"

            ' Values are read from the fields when the call is made, so later changes to UserID or
            ' Warehouse do not affect a command that has already run.
            .Parameters.Add(New SqlClient.SqlParameter("@operator", m_UserID))
            .Parameters.Add(New SqlClient.SqlParameter("@warehouse", m_Warehouse))

            ' Declared as outputs with sizes (Int, and NVarChar 255 or 50) so the procedure can
            ' return its status, message, mobile location and pallet number.
            .Parameters.Add(New SqlClient.SqlParameter("@sqlstatus", SqlDbType.Int))
            .Parameters("@sqlstatus").Direction = ParameterDirection.Output

            .Parameters.Add(New SqlClient.SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
            .Parameters("@sqlmsg").Direction = ParameterDirection.Output

            .Parameters.Add(New SqlClient.SqlParameter("@mobile_location", SqlDbType.NVarChar, 50))
            .Parameters("@mobile_location").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlClient.SqlParameter("@pallet_no", SqlDbType.NVarChar, 50))
            .Parameters("@pallet_no").Direction = ParameterDirection.Output
            ' Receives the procedure's integer return code.
            .Parameters.Add(New SqlClient.SqlParameter("RETURN_VALUE", SqlDbType.Int))
            .Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End With

        Try
            ' Any execution error is passed on to the caller.
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            Throw
        End Try

    End Sub
    Private m_UserID As String
    Property UserID() As String
        Get
            Return m_UserID
        End Get
        Set(ByVal Value As String)
            m_UserID = Value
        End Set
    End Property

    Private m_Client As String
    Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal Value As String)
            m_Client = Value
        End Set
    End Property

    Private m_Warehouse As String
    Property Warehouse() As String
        Get
            Return m_Warehouse
        End Get
        Set(ByVal Value As String)
            m_Warehouse = Value
        End Set
    End Property

    ''' <summary>
    ''' Two explicit states: 0 for Free and 1 for InProgress.
    ''' </summary>
    Public Enum RelocateStatusCondition As Integer
        Free = 0
        InProgress = 1
    End Enum
    Private m_RelocateStatus As RelocateStatusCondition

    Private m_Location As String
    Property Location() As String
        Get
            Return m_Location
        End Get
        Set(ByVal Value As String)
            m_Location = Value
        End Set
    End Property

    Private m_PalletNo As String
    Property PalletNo() As String
        Get
            Return m_PalletNo
        End Get
        Set(ByVal Value As String)
            m_PalletNo = Value
        End Set
    End Property
#End Region

End Class
