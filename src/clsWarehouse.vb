Option Explicit On
Imports System.Data.SqlClient

''' <summary>
''' Setting Warehouse to a new non-blank value loads the name, flags, merge prompt, and first
''' pick-pack and mobile zone locations.
''' </summary>
Public Class clsWarehouse
    'Declare warehouse data elements
    ' = Commands and Readers
    Dim cmd As New SqlCommand
    Dim cmd2 As New SqlCommand
    Dim rdr As SqlDataReader
    'Fields
    Dim m_Warehouse As String
    Dim m_WarehouseName As String
    Dim m_CheckDigitFlag As String
    Dim m_AutoZoneFlag As String
    Dim m_PickPackLocation As String
    Dim m_PromptPalletMergeFlag As String
    Dim m_MobileZoneLocation As String

    Public Property Warehouse() As String
        Get
            Return m_Warehouse
        End Get
        Set(ByVal Value As String)
            ' Assigning the same warehouse again does not reload anything.
            If Value <> m_Warehouse Then
                If Value <> "" Then
                    'If Warehouse has changed then get the warehouse info
                    m_Warehouse = Value
                    GetWarehouseInfo()
                Else
                    'If warehouse blanks then clear warehouse info
                    ClearWarehouseInfo()
                    m_Warehouse = ""
                End If
            End If
        End Set
    End Property
    'Clear current warehouse info 
    Private Sub ClearWarehouseInfo()
        m_WarehouseName = ""
        m_CheckDigitFlag = ""
        m_AutoZoneFlag = ""
        m_PickPackLocation = ""
        m_PromptPalletMergeFlag = ""
        m_MobileZoneLocation = ""
    End Sub
    'Initialise Warehouse Command Text and Parameters
    Private Sub InitCommandText()
        'Don't reinitialise if commandtext already set
        If cmd.CommandText = "" Or cmd2.CommandText = "" Then
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_get_warehouse_info"
            ' This placeholder value is replaced before each execution.
            cmd.Parameters.Add(New SqlParameter("@warehouse", ""))

            cmd2.CommandType = CommandType.StoredProcedure
            cmd2.CommandText = "rf3_get_zonetype_locations"
            cmd2.Parameters.Add(New SqlParameter("@zone_type", "PICK_PACK"))
            cmd2.Parameters.Add(New SqlParameter("@warehouse", ""))

        End If
    End Sub
    Private Sub GetWarehouseInfo()
        'Gets warehouse info for current warehouse
        Dim sUser, sStation As String
        sUser = ""
        sStation = ""
        'Clear the current warehouse info before reading current data
        ClearWarehouseInfo()

        'Getting here means we have a valid warehouse but get other warehouse info 
        '------------------------------------------------------------------------------------------------
        'Initialise/Reinititalise command text and parameters
        '----------------------------------------------------
        InitCommandText()

        'Test if connection exists
        '-------------------------
        TestConnection(cmd)
        TestConnection(cmd2)

        'Set @warehouse parameter value
        cmd.Parameters("@warehouse").Value = m_Warehouse

        ' Get the additional warehouse rec
        Try
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            'Report the error, then go on to the zone-location lookups
            ErrorMsgBox(ExceptionMessage("SQL Exception", ex, cmd), "Warehouse")
            GoTo Read_Next
        End Try
        'Get first record only
        Try
            While rdr.Read
                m_WarehouseName = rdr("warehouse_name").ToString
                m_CheckDigitFlag = rdr("checkdigit_flag").ToString
                m_AutoZoneFlag = rdr("autozone_flag").ToString
                m_PromptPalletMergeFlag = rdr("promptpalletmerge_flag").ToString

                Exit While
            End While
        Catch ex As Exception
            ErrorMsgBox(ExceptionMessage("SQL Exception", ex, cmd), "Warehouse")
        End Try
        'Close reader
        Try
            rdr.Close()
        Catch sqlex As SqlException
        End Try
' A failed info query still goes on to the zone-location lookups.
Read_Next:
        'Set @zone type parameter value
        cmd2.Parameters("@zone_type").Value = "PICK_PACK"
        'Set @warehouse parameter value
        cmd2.Parameters("@warehouse").Value = m_Warehouse

        ' Get the pick pack zone locations for this warehouse
        Try
            ' If this fails, the method exits and the mobile zone lookup is skipped.
            rdr = cmd2.ExecuteReader()
        Catch ex As Exception
            'No Action (just exit)
            Exit Sub
        End Try
        'Get first record only
        Try
            ' Only the first location returned is kept.
            While rdr.Read
                m_PickPackLocation = rdr("location").ToString
                Exit While
            End While
        Catch ex As Exception
        End Try
        'Close reader
        Try
            rdr.Close()
        Catch sqlex As SqlException
        End Try

        'Now find mobile zone location
        cmd2.Parameters("@zone_type").Value = "MOBILE"
        ' Get the mobile zone locations for this warehouse
        Try
            rdr = cmd2.ExecuteReader()
        Catch ex As Exception
            'No Action (just exit)
            Exit Sub
        End Try
        'Get first record only
        Try
            While rdr.Read
                m_MobileZoneLocation = rdr("location").ToString
                Exit While
            End While
        Catch ex As Exception
        End Try
        'Close reader
        Try
            rdr.Close()
        Catch sqlex As SqlException
        End Try

    End Sub
    Public ReadOnly Property WarehouseName() As String
        Get
            Return m_WarehouseName
        End Get
    End Property
    Public ReadOnly Property CheckDigit_Flag() As String
        Get
            Return m_CheckDigitFlag
        End Get
    End Property
    Public ReadOnly Property AutoZone_Flag() As String
        Get
            Return m_AutoZoneFlag
        End Get
    End Property
    Public ReadOnly Property PickPackLocation() As String
        Get
            Return m_PickPackLocation
        End Get
    End Property
    Public ReadOnly Property MobileZoneLocation() As String
        Get
            Return m_MobileZoneLocation
        End Get
    End Property

    ''' <summary>
    ''' There is no As clause, so this property returns an Object holding the flag string.
    ''' </summary>
    Public ReadOnly Property PromptPalletMerge()
        Get
            Return m_PromptPalletMergeFlag
        End Get
    End Property
End Class
