' Identifies the handheld device and records whether a SQL Server device registry knows it as an
' activated RF_PDA. Construction calls Refresh, which takes the ID from DeviceIDInfo and the host
' name from DNS. ReadActivationStatus and ActivateDevice share one SqlCommand and one reader
' field. Each of them rebuilds its parameters before calling a registry stored procedure, then
' sets the activation flag from the result. The class also carries display settings (scaling, form
' factor, menu type and an escape-code flag) that other code sets and reads.
Option Explicit On 

Imports System
Imports System.Net
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Data.SqlTypes
Imports WMS_RF3_ClassLibrary


Public Class clsDeviceInfo

    ''' <summary>
    ''' Both stored-procedure methods use this command, and each clears and rebuilds its parameter
    ''' list, so the two calls must not overlap.
    ''' </summary>
    Private cmd As SqlCommand = New SqlCommand
    Private rdr As SqlDataReader

    '-------- Properties --------
    Private m_DeviceID As String
    Private m_DeviceName As String
    Private m_IsActivated As Boolean
    Private m_ActivationStatusMessage As String
    Private m_ActivationStatusCode As Integer
    Private m_XScaling As Double = 1     ' initialize to 1 for control coordinates in Designer 
    Private m_YScaling As Double = 1     '  initialize to 1 for control coordinates in Designer
    Private m_ScreenFormFactor As String = ""  ' variable for OS behavior to store screen size
    Private m_MenuType As String = ""
    Private m_EscCodeEnabled As Boolean = False

    ''' <summary>
    ''' Refresh runs first, so DeviceID and DeviceName are filled before any registry call; the
    ''' device starts as not activated until a registry method says otherwise.
    ''' </summary>
    Public Sub New()
        Refresh()
        m_IsActivated = False
    End Sub

    Public Sub Refresh()
        m_DeviceID = DeviceIDInfo.GetDeviceID()
        m_DeviceName = System.Net.Dns.GetHostName()
        ' An empty ID falls back to the host name, so the registry lookup keys on the host name
        ' instead.
        If m_DeviceID = "" Then m_DeviceID = m_DeviceName
    End Sub

    Public Property DeviceID() As String
        Get
            Return m_DeviceID
        End Get
        Set(ByVal Value As String)
            m_DeviceID = DeviceIDInfo.GetDeviceID()
        End Set
    End Property


    Public Property DeviceName() As String
        Get
            Return m_DeviceName
        End Get
        Set(ByVal Value As String)
            m_DeviceName = Value
        End Set
    End Property


    Public ReadOnly Property IsActivated() As Boolean
        Get
            Return m_IsActivated
        End Get
    End Property


    Public ReadOnly Property ActivationStatusCode() As Integer
        Get
            Return m_ActivationStatusCode
        End Get
    End Property


    Public ReadOnly Property ActivationStatusMessage() As String
        Get
            Return m_ActivationStatusMessage
        End Get
    End Property


    ''' <summary>
    ''' Only the flag is reset; ActivationStatusMessage and ActivationStatusCode keep the values
    ''' from the last ActivateDevice call.
    ''' </summary>
    Public Sub ClearActivationStatus()
        m_IsActivated = False
    End Sub

    ''' <summary>
    ''' Sets IsActivated from whether the registry lookup returns any row for this device ID; a
    ''' failed call counts as not activated.
    ''' </summary>
    Public Sub ReadActivationStatus()
        Dim RowCnt As Integer = 0
        Dim strVal As String
        Dim intRetVal As Integer

        TestConnection(cmd)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_wrapper_device_registry_get"
        cmd.Parameters.Clear()
        cmd.Parameters.Add(New SqlParameter("@device_type", "RF_PDA"))
        cmd.Parameters.Add(New SqlParameter("@device_id", m_DeviceID))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' If the procedure cannot run, the device is treated as not activated and the reader is
        ' never touched.
        Try
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            m_IsActivated = False
            Exit Sub
        End Try

        Try
            ' Only the first row is read, so RowCnt ends at 0 or 1.
            While rdr.Read
                RowCnt = RowCnt + 1
                strVal = rdr.Item("device_name").ToString()
                Exit While
            End While
        Catch ex As Exception
        End Try

        ' The reader is closed before the return parameter is read, because ADO.NET fills return
        ' values only after the reader closes.
        Try
            rdr.Close()
        Catch exSQL As SqlException
        End Try

        intRetVal = cmd.Parameters("RETURN_VALUE").Value

        If RowCnt = 0 Then
            m_IsActivated = False
            Exit Sub
        Else
            m_IsActivated = True
        End If

    End Sub

    ''' <summary>
    ''' Registers this device under the current user, or under SYSTEM when no user ID is set, and
    ''' treats a zero return value as success. The status fields are reset before the call so that
    ''' no earlier result survives it.
    ''' </summary>
    Public Sub ActivateDevice()
        Dim RowCnt As Integer
        Dim intRetVal As Integer
        Dim strMsg As String = ""
        Dim strMsg2 As String = ""
        Dim strUserName As String
        RowCnt = -99999999
        m_IsActivated = False
        m_ActivationStatusMessage = ""
        m_ActivationStatusCode = -99999999

        TestConnection(cmd)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_wrapper_device_registry_update"
        If g_UserProfile.UserID = "" Then
            strUserName = "SYSTEM"
        Else
            strUserName = g_UserProfile.UserID
        End If
        cmd.Parameters.Clear()
        cmd.Parameters.Add(New SqlParameter("@maker", strUserName))
        cmd.Parameters.Add(New SqlParameter("@device_id", m_DeviceID))
        cmd.Parameters.Add(New SqlParameter("@device_name", m_DeviceName))
        cmd.Parameters.Add(New SqlParameter("@device_type", "RF_PDA"))
        cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        ' Errors from running or reading are swallowed. Only the first row's sqlmsg and sqlmsg2
        ' are taken, and the message stays empty if no row comes back.
        Try
            rdr = cmd.ExecuteReader()
            While rdr.Read
                strMsg = rdr.Item("sqlmsg").ToString()
                strMsg2 = rdr.Item("sqlmsg2").ToString()
                Exit While
            End While
        Catch ex As Exception
        End Try

        Try
            rdr.Close()
        Catch exSQL As SqlException
        End Try

        intRetVal = cmd.Parameters("RETURN_VALUE").Value

        ' A return value of 0 means activated; a return of 1, for example, leaves IsActivated
        ' False and ActivationStatusCode 1.
        If intRetVal <> 0 Then
            m_IsActivated = False
        Else
            m_IsActivated = True
        End If
        m_ActivationStatusMessage = strMsg
        m_ActivationStatusCode = intRetVal
    End Sub

    Public Property XScaling() As Double
        Get
            Return m_XScaling
        End Get
        Set(ByVal Value As Double)
            m_XScaling = Value
        End Set
    End Property

    Public Property YScaling() As Double
        Get
            Return m_YScaling
        End Get
        Set(ByVal Value As Double)
            m_YScaling = Value
        End Set
    End Property

    Public Property ScreenFormFactor() As String
        Get
            Return m_ScreenFormFactor
        End Get
        Set(ByVal Value As String)
            m_ScreenFormFactor = Value
        End Set
    End Property

    Public Property MenuType() As String
        Get
            Return m_MenuType
        End Get
        Set(ByVal Value As String)
            m_MenuType = Value
        End Set
    End Property

    Public Property EscCodeEnabled() As Boolean
        Get
            Return m_EscCodeEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_EscCodeEnabled = Value
        End Set
    End Property

End Class
