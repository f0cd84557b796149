Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Whether a customer belongs to a client, read through rf3_get_client_customers when Customer is
''' set (set Client first). The customer exists when the list for its pattern holds it exactly.
''' </summary>
Public Class clsCustomerInfo

    Private rdr As SqlDataReader

    Private m_Client As String = ""
    Private m_Customer As String = ""
    Private m_CustomerExists As Boolean = False

    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InCustomer As String = "")
        m_Client = InClient
        m_Customer = InCustomer
        GetCustomerInfo()
    End Sub

    Private Sub GetCustomerInfo()
        m_CustomerExists = False

        If m_Client = "" Or m_Customer = "" Then
            Exit Sub
        End If

        Dim cmd As New SqlCommand
        modSQL2K.TestConnection(cmd)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_get_client_customers"
        cmd.Parameters.Add(New SqlParameter("@client", m_Client))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        cmd.Parameters.Add(New SqlParameter("@customer_pattern", m_Customer))

        Try
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            While rdr.Read()
                If UCase(rdr("customer").ToString) = UCase(m_Customer) Then
                    m_CustomerExists = True
                    Exit While
                End If
            End While
        Catch ex As Exception
        End Try

        Try
            rdr.Close()
        Catch ex As SqlException
        End Try
    End Sub

    ''' <summary>
    ''' Setting Client does not reload; set it before Customer.
    ''' </summary>
    Public Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal Value As String)
            m_Client = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the customer checks it at once.
    ''' </summary>
    Public Property Customer() As String
        Get
            Return m_Customer
        End Get
        Set(ByVal Value As String)
            m_Customer = Value
            GetCustomerInfo()
        End Set
    End Property

    Public ReadOnly Property CustomerExists() As Boolean
        Get
            Return m_CustomerExists
        End Get
    End Property

End Class
