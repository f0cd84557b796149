Option Explicit On

Imports System.Data.SqlClient
Imports System.Collections.Generic

''' <summary>
''' One sales order header, read by rf3_get_so_header when SONo is set (set Client first). Its
''' lines are read on request by GetSODetailLines (rf3_pick_get_so_detail), and CreateSOHeader
''' writes a new header from the values set (rf3_pick_create_so_header).
''' </summary>
Public Class clsSOHeader

    ''' <summary>
    ''' Shared by GetSOHeader and GetSODetailLines; each opens and closes its own reader before
    ''' returning.
    ''' </summary>
    Private rdr As SqlDataReader

    Private m_Client As String = ""
    Private m_SONo As String = ""
    Private m_SOExists As Boolean = False
    ''' <summary>
    ''' 1/1/1900 is the value this field starts with and returns to on every reload that finds no
    ''' order. It is also what CreateSOHeader sends when no delivery date was set.
    ''' </summary>
    Private m_DeliveryDate As Date = #1/1/1900#
    ''' <summary>
    ''' Filled only by GetSODetailLines and emptied by every ClearSOHeader, so a header reload drops
    ''' lines read earlier.
    ''' </summary>
    Private m_SODetailLines As New List(Of clsSODetail)
    Private m_Status2 As String = ""
    Private m_CustomerName As String = ""
    Private m_PickingInstructions As String = ""
    Private m_PackingInstructions As String = ""
    Private m_DeliveryInstructions As String = ""
    Private m_Customer As String = ""
    Private m_BackOrderFlag As String = ""
    Private m_Status As String = ""
    ''' <summary>
    ''' DocRefNo to DespatchWarehouse are write-only and only sent by CreateSOHeader. ClearSOHeader
    ''' leaves them as set, so they carry over across reloads and later creates.
    ''' </summary>
    Private m_DocRefNo As String = ""
    Private m_OrderType As String = ""
    Private m_FullPickFlag As String = ""
    Private m_DespatchStation As String = ""
    Private m_DespatchWarehouse As String = ""

    ''' <summary>
    ''' Queries only when both client and SO number are given.
    ''' </summary>
    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InSONo As String = "")
        m_Client = InClient
        m_SONo = InSONo
        ' Runs the header read at once, so constructing with both keys costs a database round
        ' trip.
        GetSOHeader()
    End Sub

    ''' <summary>
    ''' Resets what a header read fills, plus SOExists and the detail lines. Customer,
    ''' BackOrderFlag, Status and DeliveryDate are reset too, even though they are also inputs to
    ''' CreateSOHeader.
    ''' </summary>
    Private Sub ClearSOHeader()
        m_SOExists = False
        m_DeliveryDate = #1/1/1900#
        m_Status2 = ""
        m_CustomerName = ""
        m_PickingInstructions = ""
        m_PackingInstructions = ""
        m_DeliveryInstructions = ""
        m_Customer = ""
        m_BackOrderFlag = ""
        m_Status = ""
        m_SODetailLines.Clear()
    End Sub

    ''' <summary>
    ''' Clears first, so a blank key, unknown SO or failed query leaves SOExists False.
    ''' </summary>
    Private Sub GetSOHeader()
        ClearSOHeader()

        If m_Client = "" Or m_SONo = "" Then
            Exit Sub
        End If

        Dim cmd As New SqlCommand
        modSQL2K.TestConnection(cmd)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_get_so_header"
        cmd.Parameters.Add(New SqlParameter("@client", m_Client))
        cmd.Parameters.Add(New SqlParameter("@so_no", m_SONo))

        Try
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            ' Only the first row is used.
            While rdr.Read()
                m_Status2 = rdr("status2").ToString
                m_CustomerName = rdr("customer_name").ToString
                m_PickingInstructions = rdr("picking_instructions").ToString
                m_PackingInstructions = rdr("packing_instructions").ToString
                m_DeliveryInstructions = rdr("delivery_instructions").ToString
                m_Customer = rdr("customer").ToString
                m_BackOrderFlag = rdr("back_order_flag").ToString
                m_Status = rdr("status").ToString
                m_DeliveryDate = DBDate(rdr("delivery_date"))
                ' SOExists turns True only after every column of the row is read. An error on any
                ' column is swallowed and leaves the earlier fields filled with SOExists still
                ' False.
                m_SOExists = True
                Exit While
            End While
        Catch ex As Exception
        End Try

        Try
            rdr.Close()
        Catch ex As SqlException
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the order's lines into SODetailLines, in line order. A failed query leaves the list
    ''' empty.
    ''' </summary>
    Public Sub GetSODetailLines()
        m_SODetailLines.Clear()

        If m_Client = "" Or m_SONo = "" Then
            Exit Sub
        End If

        Dim cmd As New SqlCommand
        modSQL2K.TestConnection(cmd)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_pick_get_so_detail"
        cmd.Parameters.Add(New SqlParameter("@client", m_Client))
        cmd.Parameters.Add(New SqlParameter("@so_no", m_SONo))

        Try
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        ' An error partway through the rows is swallowed, so the list keeps the lines read before
        ' it.
        Try
            While rdr.Read()
                Dim oLine As New clsSODetail
                With oLine
                    .Clear()
                    .LineNo = CInt2(rdr("line_no").ToString)
                    .ItemNo = rdr("item_no").ToString
                    .UOM = rdr("uom").ToString
                    .QtyRequested = DBDouble(rdr("qty"))
                    .QtyPicked = DBDouble(rdr("qty_picked"))
                    .Grade = rdr("grade").ToString
                    .LotNo = rdr("lot_no").ToString
                    .BatchNo = rdr("batch_no").ToString
                    .CustomLotNo = rdr("custom_lot").ToString
                    .ItemSize = rdr("item_size").ToString
                    .ItemColor = rdr("item_color").ToString
                    .ItemClass = rdr("item_class").ToString
                    .Supplier = rdr("supplier").ToString
                    .Owner = rdr("owner").ToString
                    .CountryOrigin = rdr("origin_country").ToString
                    .ExpiryDate = DBDate(rdr("expiry_date"))
                    .MfgDate = DBDate(rdr("prod_date"))
                    .Status = rdr("status").ToString
                    ' DisplayedStatus starts equal to the stored status.
                    .DisplayedStatus = .Status
                End With
                m_SODetailLines.Add(oLine)
            End While
        Catch ex As Exception
        End Try

        Try
            rdr.Close()
        Catch ex As SqlException
        End Try
    End Sub

    ''' <summary>
    ''' Writes a new header for Client and SONo from the values set, then reads it back, so
    ''' SOExists tells whether it was created. A failure is shown with the server's message.
    ''' </summary>
    Public Sub CreateSOHeader()
        ' No blank-key check is made before calling the procedure. With a blank client or SO
        ' number, the read-back in GetSOHeader stops early and SOExists stays False.
        Dim cmd As New SqlCommand
        modSQL2K.TestConnection(cmd)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_pick_create_so_header"
        cmd.Parameters.Add(New SqlParameter("@client", m_Client))
        cmd.Parameters.Add(New SqlParameter("@so_no", m_SONo))
        cmd.Parameters.Add(New SqlParameter("@customer", m_Customer))
        cmd.Parameters.Add(New SqlParameter("@back_order_flag", m_BackOrderFlag))
        cmd.Parameters.Add(New SqlParameter("@status", m_Status))
        cmd.Parameters.Add(New SqlParameter("@doc_ref_no", m_DocRefNo))
        cmd.Parameters.Add(New SqlParameter("@order_type", m_OrderType))
        cmd.Parameters.Add(New SqlParameter("@full_pick_flag", m_FullPickFlag))
        cmd.Parameters.Add(New SqlParameter("@despatch_station", m_DespatchStation))
        cmd.Parameters.Add(New SqlParameter("@despatch_warehouse", m_DespatchWarehouse))
        ' Sent as held: the default 1/1/1900 unless DeliveryDate was set, or else the date of the
        ' last header read.
        cmd.Parameters.Add(New SqlParameter("@delivery_date", m_DeliveryDate))
        cmd.Parameters.Add(New SqlParameter("@operator", g_UserProfile.UserID))
        ' Output parameters filled by the procedure: a status read as a number, and a message of
        ' up to 255 characters shown when that status is negative.
        cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 50))
        cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
        cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255))
        cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output

        Try
            cmd.ExecuteNonQuery()
            ' Only a negative status is treated as failure. Zero or positive ends silently, and
            ' the result is judged by the read-back below.
            If CInt2(cmd.Parameters("@sqlstatus").Value.ToString) < 0 Then
                ErrorMsgBox(cmd.Parameters("@sqlmsg").Value.ToString, "Sales Order")
            End If
        Catch ex As Exception
            ' An exception while running the procedure is reported with the command's details and
            ' still falls through to the read-back.
            ErrorMsgBox(ExceptionMessage("SQL Exception", ex, cmd), "Sales Order")
        End Try

        ' Runs whether or not creation succeeded, and ClearSOHeader resets Customer,
        ' BackOrderFlag, Status and DeliveryDate first. After a failed create those four hold
        ' blanks and 1/1/1900 rather than the values set, while DocRefNo through DespatchWarehouse
        ' keep theirs.
        GetSOHeader()
    End Sub

    ''' <summary>
    ''' Setting Client does not reload; set it before SONo.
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
    ''' Setting the SO number reads the header at once.
    ''' </summary>
    Public Property SONo() As String
        Get
            Return m_SONo
        End Get
        Set(ByVal Value As String)
            ' Each set reloads the header and empties SODetailLines, even when the number is
            ' unchanged.
            m_SONo = Value
            GetSOHeader()
        End Set
    End Property

    Public ReadOnly Property SOExists() As Boolean
        Get
            Return m_SOExists
        End Get
    End Property

    ''' <summary>
    ''' Settable for CreateSOHeader; the next header read replaces it.
    ''' </summary>
    Public Property DeliveryDate() As Date
        Get
            Return m_DeliveryDate
        End Get
        Set(ByVal Value As Date)
            m_DeliveryDate = Value
        End Set
    End Property

    ''' <summary>
    ''' The list object itself is returned and is cleared and refilled in place, so a held reference
    ''' follows later reads.
    ''' </summary>
    Public ReadOnly Property SODetailLines() As List(Of clsSODetail)
        Get
            Return m_SODetailLines
        End Get
    End Property

    ''' <summary>
    ''' Status2 to DeliveryInstructions are read-only and only filled by a header read.
    ''' </summary>
    Public ReadOnly Property Status2() As String
        Get
            Return m_Status2
        End Get
    End Property

    Public ReadOnly Property CustomerName() As String
        Get
            Return m_CustomerName
        End Get
    End Property

    Public ReadOnly Property PickingInstructions() As String
        Get
            Return m_PickingInstructions
        End Get
    End Property

    Public ReadOnly Property PackingInstructions() As String
        Get
            Return m_PackingInstructions
        End Get
    End Property

    Public ReadOnly Property DeliveryInstructions() As String
        Get
            Return m_DeliveryInstructions
        End Get
    End Property

    ''' <summary>
    ''' Customer, BackOrderFlag and Status are both read from the header and sent by CreateSOHeader.
    ''' Values set before SONo are overwritten when the SONo setter reloads, so set them after SONo
    ''' and before CreateSOHeader.
    ''' </summary>
    Public Property Customer() As String
        Get
            Return m_Customer
        End Get
        Set(ByVal Value As String)
            m_Customer = Value
        End Set
    End Property

    Public Property BackOrderFlag() As String
        Get
            Return m_BackOrderFlag
        End Get
        Set(ByVal Value As String)
            m_BackOrderFlag = Value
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

    ''' <summary>
    ''' Write-only inputs for CreateSOHeader; nothing reads them back from the server.
    ''' </summary>
    Public WriteOnly Property DocRefNo() As String
        Set(ByVal Value As String)
            m_DocRefNo = Value
        End Set
    End Property

    Public WriteOnly Property OrderType() As String
        Set(ByVal Value As String)
            m_OrderType = Value
        End Set
    End Property

    Public WriteOnly Property FullPickFlag() As String
        Set(ByVal Value As String)
            m_FullPickFlag = Value
        End Set
    End Property

    Public WriteOnly Property DespatchStation() As String
        Set(ByVal Value As String)
            m_DespatchStation = Value
        End Set
    End Property

    Public WriteOnly Property DespatchWarehouse() As String
        Set(ByVal Value As String)
            m_DespatchWarehouse = Value
        End Set
    End Property

End Class
