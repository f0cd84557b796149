Option Explicit On
Imports System.Data.SqlClient

''' <summary>
''' Holds status, assignee and movement for one work order, read with rf3_get_wo.
''' </summary>
Public Class clsWOInfo
    'Declare work order data elements
    ' = Commands and Readers
    Dim cmd As New SqlCommand
    Dim rdr As SqlDataReader = Nothing
    'Fields
    Dim m_WONo As String
    Dim m_Status As String
    Dim m_AssignedTo As String
    Dim m_MovementType As String

    'Constructors
    Public Sub New(Optional ByVal InWONo As String = "")
        ' A blank number creates an empty object without touching the database.
        m_WONo = InWONo
        If m_WONo <> "" Then
            GetWO()
        End If
    End Sub

    'Private Functions
    'Initialise Work Order Command Text and Parameters
    Private Sub InitCommandText()
        'Don't reinitialise if commandtext already set
        If cmd.CommandText = "" Then
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_get_wo"
            cmd.Parameters.Add(New SqlParameter("@wo_no", ""))
        End If
    End Sub
    Private Sub GetWO()
        'Gets work order info for current work order
        'Clear the current work order info before reading current data
        ClearWO()

        'If work order no is blank then exit
        '------------------------------------------------------------------------------------------------
        If m_WONo = "" Then
            Exit Sub
        End If
        'Test if connection exists
        '------------------------
        TestConnection(cmd)

        'Initialise/Reinititalise command text and parameters
        '----------------------------------------------------
        InitCommandText()

        'Set @wo_no parameter value
        cmd.Parameters("@wo_no").Value = m_WONo

        ' Get the work order rec
        Try
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            ErrorMsgBox(ExceptionMessage("SQL Exception", ex, cmd), "Work Order")
            Exit Sub
        End Try
        'Get first record only
        Try
            ' Only the first row is used.
            While rdr.Read
                m_Status = rdr("status").ToString
                m_AssignedTo = rdr("assigned_to").ToString
                m_MovementType = rdr("movement").ToString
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
    Private Sub ClearWO()
        'Clear current work order info 
        m_Status = ""
        m_AssignedTo = ""
        m_MovementType = ""
    End Sub

    'Public Properties
    Public Property WONo() As String
        Get
            Return m_WONo
        End Get
        Set(ByVal Value As String)
            m_WONo = Value
            ' Every assignment queries again, even when the same number is assigned.
            GetWO()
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
    Public Property AssignedTo() As String
        Get
            Return m_AssignedTo
        End Get
        Set(ByVal Value As String)
            ' This changes only the in-memory value. Nothing is written back to the database.
            m_AssignedTo = Value
        End Set
    End Property
    Public Property MovementType() As String
        Get
            Return m_MovementType
        End Get
        Set(ByVal Value As String)
            m_MovementType = Value
        End Set
    End Property

End Class
