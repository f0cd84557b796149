' Loads a receipt's header row and its pallet numbers from SQL Server stored procedures into an
' in-memory object, and runs a third procedure for an ASN completion status on demand. Loading
' happens when both client and receipt number are known: in the constructor, or every time
' ReceiptNo is set, so Client must be assigned before ReceiptNo. GetReceiptHeader first wipes the
' loaded fields, lazily builds three reusable SqlCommand objects, reads one header row, and
' fetches pallets only when a non-empty status came back. Failures while loading are swallowed and
' leave ReceiptExists False, while ASNCompletedStatus lets exceptions reach its caller.
Imports System.Data.SqlClient

Public Class clsReceiptHeader

    ''' <summary>
    ''' Three commands are reused across calls: cmd1 reads the header, cmd2 reads pallet numbers and
    ''' cmd3 runs the ASN status procedure. InitCommandText configures all three, and each one is
    ''' passed to modSQL2K.TestConnection before it executes.
    ''' </summary>
    Private cmd1 As New SqlCommand
    Private cmd2 As New SqlCommand
    Private cmd3 As New SqlCommand
    ''' <summary>
    ''' GetReceiptHeader uses this one reader field for both of its queries; the header reader is
    ''' closed before the field is overwritten by the pallet reader.
    ''' </summary>
    Private rdr As SqlDataReader

    ''' <summary>
    ''' True only after a header row has been read; every load resets it to False first.
    ''' </summary>
    Private m_ReceiptExists As Boolean
    Private m_Client As String
    Private m_ReceiptNo As String
    Private m_DocRefNo As String
    Private m_PONo As String
    Private m_ReceiptType As String
    ''' <summary>
    ''' These two flags are set only by ParseReceiptType through the ReceiptType setter. Neither a
    ''' database load nor ClearReceiptHeader changes them, so after a plain load they keep their
    ''' previous values, which are False on a new object.
    ''' </summary>
    Private m_FreshFlag As Boolean
    Private m_CrossdockFlag As Boolean
    Private m_LocAssignType As String
    Private m_ReceiptDate As Date
    Private m_ASNFlag As String
    Private m_Status As String
    Private m_Warehouse As String
    Private m_ReceiptStation As String
    Private m_Remarks As String
    Private m_Supplier As String
    Private m_ShipmentNo As String
    Private m_ETADate As Date
    Private m_ShippingMode As String
    Private m_Carrier As String
    Private m_Trucker As String
    Private m_VehicleNo As String
    Private m_VesselNo As String
    Private m_ContainerNo As String
    Private m_AWBNo As String
    Private m_HAWBNo As String
    Private m_BOLNo As String
    ''' <summary>
    ''' Created once and reused. ClearReceiptHeader empties this same list instead of replacing it,
    ''' so a reference taken from PalletList reflects every later reload.
    ''' </summary>
    Private m_PalletList As New List(Of String)

    ''' <summary>
    ''' When both arguments are non-empty, the header loads immediately. With the defaults, the
    ''' object stays empty until Client and then ReceiptNo are assigned. Because VB's &lt;&gt; ""
    ''' treats Nothing like "", passing Nothing behaves the same as omitting the argument.
    ''' </summary>
    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InReceiptNo As String = "")
        m_Client = InClient
        m_ReceiptNo = InReceiptNo
        If m_Client <> "" And m_ReceiptNo <> "" Then GetReceiptHeader()
    End Sub

    Public Sub GetReceiptHeader()

        ' Clearing first ensures that a failed or empty lookup never leaves data from a previously
        ' loaded receipt in the fields.
        ClearReceiptHeader()
        If m_Client = "" Or m_ReceiptNo = "" Then Exit Sub

        ' Only the first call actually builds the command text; later calls find it already set
        ' and return at once.
        InitCommandText()
        modSQL2K.TestConnection(cmd1)
        modSQL2K.TestConnection(cmd2)
        cmd1.Parameters("@client").Value = m_Client
        cmd1.Parameters("@receipt_no").Value = m_ReceiptNo

        ' If the header query cannot run, the method returns with the fields cleared and
        ' ReceiptExists False.
        Try
            rdr = cmd1.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try
        Try
            ' Only the first row is used: Exit While stops after it even when the procedure
            ' returns several rows.
            While rdr.Read()
                m_DocRefNo = rdr("receipt_ref_no").ToString
                m_PONo = rdr("client_po_no").ToString
                ' Assigned to the field directly rather than through the ReceiptType property, so
                ' ParseReceiptType does not run and FreshFlag and CrossdockFlag are not
                ' recalculated by a load.
                m_ReceiptType = rdr("receipt_type").ToString
                m_LocAssignType = rdr("loc_assign_flag").ToString
                m_ReceiptDate = DBDate(rdr("receipt_date"))
                ' Upper-cased here, so ASNFlag always reads back in upper case whatever casing the
                ' database holds.
                m_ASNFlag = rdr("asn_flag").ToString.ToUpper
                m_Status = rdr("status").ToString
                m_Warehouse = rdr("warehouse").ToString
                m_ReceiptStation = rdr("receipt_station").ToString
                m_Remarks = rdr("remarks").ToString
                m_Supplier = rdr("supplier").ToString
                ' Set only after every column is copied, so an exception partway through the row
                ' leaves earlier fields filled but ReceiptExists False.
                m_ReceiptExists = True
                Exit While
            End While
        Catch ex As Exception
        End Try
        Try
            ' The header reader is closed before the same field is reused for the pallet query.
            rdr.Close()
        Catch SQLex As SqlException

        End Try

        ' A blank status means no header row was read, or its status column was empty. In either
        ' case the pallet query is skipped and PalletList stays empty. For example, an unknown
        ' receipt number gives no row, m_Status keeps "" from the clear, and the method returns
        ' here.
        If m_Status = "" Then Exit Sub

        ' Only the client and receipt number change per call; @mode keeps the empty string it was
        ' given in InitCommandText.
        cmd2.Parameters("@client").Value = m_Client
        cmd2.Parameters("@receipt_no").Value = m_ReceiptNo

        Try
            rdr = cmd2.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try
        Try
            While rdr.Read()
                ' Each row appends one pallet_no in the order the procedure returns them;
                ' duplicates are kept.
                m_PalletList.Add(rdr("pallet_no").ToString)
            End While
        Catch ex As Exception
        End Try
        Try
            rdr.Close()
        Catch SQLex As SqlException
        End Try

    End Sub

    Private Sub InitCommandText()
        ' Built once: after the first run all three CommandText values are non-empty, this block
        ' is skipped, and later calls only overwrite parameter values. If any one text is empty,
        ' all three commands are rebuilt, and Parameters.Clear prevents duplicate parameter names.
        If cmd1.CommandText = "" Or cmd2.CommandText = "" Or cmd3.CommandText = "" Then
            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.CommandText = "rf3_receipt_get_receipt_master"
            cmd1.Parameters.Clear()
            cmd1.Parameters.Add(New SqlParameter("@client", ""))
            cmd1.Parameters.Add(New SqlParameter("@receipt_no", ""))

            cmd2.CommandType = CommandType.StoredProcedure
            ' cmd2 calls the same procedure as cmd1; the extra @mode parameter is the only
            ' difference between the header query and the pallet query.
            cmd2.CommandText = "rf3_receipt_get_receipt_master"
            cmd2.Parameters.Clear()
            cmd2.Parameters.Add(New SqlParameter("@client", ""))
            cmd2.Parameters.Add(New SqlParameter("@receipt_no", ""))
            cmd2.Parameters.Add(New SqlParameter("@mode", ""))

            cmd3.CommandType = CommandType.StoredProcedure
            cmd3.CommandText = "rf3_receipt_get_asn_completed_status"
            cmd3.Parameters.Clear()
            cmd3.Parameters.Add(New SqlParameter("@client", ""))
            cmd3.Parameters.Add(New SqlParameter("@receipt_no", ""))
            ' @status is an Int output parameter that ASNCompletedStatus reads back. RETURN_VALUE
            ' receives the procedure's return code, but nothing in this class reads it.
            cmd3.Parameters.Add(New SqlParameter("@status", SqlDbType.Int))
            cmd3.Parameters("@status").Direction = ParameterDirection.Output
            cmd3.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            cmd3.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End If
    End Sub

    ''' <summary>
    ''' Resets every loaded field to an empty string or a placeholder date and empties PalletList.
    ''' Client, ReceiptNo and the two receipt-type flags are not touched, so the lookup key survives
    ''' the reset.
    ''' </summary>
    Private Sub ClearReceiptHeader()

        m_Status = ""
        m_DocRefNo = ""
        m_PONo = ""
        m_ReceiptType = ""
        m_LocAssignType = ""
        ' Dates are reset to this fixed literal rather than Date.MinValue, so an unloaded or
        ' failed header reports this literal as its ReceiptDate and ETADate.
        m_ReceiptDate = #1/1/1900#
        m_ASNFlag = ""
        m_Warehouse = ""
        m_ReceiptStation = ""
        m_Remarks = ""
        m_Supplier = ""
        m_ShipmentNo = ""
        m_ETADate = #1/1/1900#
        m_ShippingMode = ""
        m_Carrier = ""
        m_Trucker = ""
        m_VehicleNo = ""
        m_VesselNo = ""
        m_ContainerNo = ""
        m_AWBNo = ""
        m_HAWBNo = ""
        m_BOLNo = ""
        m_PalletList.Clear()
        m_ReceiptExists = False

    End Sub

    ''' <summary>
    ''' Unlike ReceiptNo, setting Client does not reload; the new client takes effect at the next
    ''' ReceiptNo assignment or GetReceiptHeader call.
    ''' </summary>
    Public Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal value As String)
            m_Client = value
        End Set
    End Property

    Public Property ReceiptNo() As String
        Get
            Return m_ReceiptNo
        End Get
        Set(ByVal value As String)
            m_ReceiptNo = value
            ' Every assignment reloads, even when the value is unchanged, and discards any values
            ' previously written through the other setters.
            GetReceiptHeader()
        End Set
    End Property

    Public Property DocRefNo() As String
        Get
            Return m_DocRefNo
        End Get
        Set(ByVal value As String)
            m_DocRefNo = value
        End Set
    End Property

    Public Property PONo() As String
        Get
            Return m_PONo
        End Get
        Set(ByVal value As String)
            m_PONo = value
        End Set
    End Property

    Public ReadOnly Property FreshFlag() As Boolean
        Get
            Return m_FreshFlag
        End Get
    End Property

    Public ReadOnly Property CrossdockFlag() As Boolean
        Get
            Return m_CrossdockFlag
        End Get
    End Property

    Public Property ReceiptType() As String
        Get
            Return m_ReceiptType
        End Get
        Set(ByVal value As String)
            m_ReceiptType = value
            ParseReceiptType()
        End Set
    End Property

    ''' <summary>
    ''' Case-sensitive exact matches decide the flags. For example, "RETURNS" gives FreshFlag False
    ''' and CrossdockFlag False, "XDOCK-D" gives True and True, and any other value, including
    ''' "returns" or "", gives True and False.
    ''' </summary>
    Private Sub ParseReceiptType()
        m_FreshFlag = True
        m_CrossdockFlag = False
        If m_ReceiptType = "RETURNS" Then m_FreshFlag = False
        If m_ReceiptType = "XDOCK-B" Or m_ReceiptType = "XDOCK-D" Then m_CrossdockFlag = True
    End Sub

    ''' <summary>
    ''' Read-only; filled only by a load, from the loc_assign_flag column.
    ''' </summary>
    Public ReadOnly Property LocAssignType() As String
        Get
            Return m_LocAssignType
        End Get
    End Property

    Public Property ReceiptDate() As Date
        Get
            Return m_ReceiptDate
        End Get
        Set(ByVal value As Date)
            m_ReceiptDate = value
        End Set
    End Property

    Public ReadOnly Property ASNFlag() As String
        Get
            Return m_ASNFlag
        End Get
    End Property

    Public Function ASNCompletedStatus() As Integer
        InitCommandText()
        modSQL2K.TestConnection(cmd3)
        cmd3.Parameters("@client").Value = m_Client
        cmd3.Parameters("@receipt_no").Value = m_ReceiptNo
        cmd3.ExecuteNonQuery()
        Dim tmpStatus As Integer = CInt(cmd3.Parameters("@status").Value)
        Return tmpStatus
    End Function

    Public Property Warehouse() As String
        Get
            Return m_Warehouse
        End Get
        Set(ByVal value As String)
            m_Warehouse = value
        End Set
    End Property

    Public Property ReceiptStation() As String
        Get
            Return m_ReceiptStation
        End Get
        Set(ByVal value As String)
            m_ReceiptStation = value
        End Set
    End Property

    Public Property Remarks() As String
        Get
            Return m_Remarks
        End Get
        Set(ByVal value As String)
            m_Remarks = value
        End Set
    End Property

    Public Property Supplier() As String
        Get
            Return m_Supplier
        End Get
        Set(ByVal value As String)
            m_Supplier = value
        End Set
    End Property

    Public Property ShipmentNo() As String
        Get
            Return m_ShipmentNo
        End Get
        Set(ByVal value As String)
            m_ShipmentNo = value
        End Set
    End Property

    Public Property ETADate() As Date
        Get
            Return m_ETADate
        End Get
        Set(ByVal value As Date)
            m_ETADate = value
        End Set
    End Property

    Public Property ShippingMode() As String
        Get
            Return m_ShippingMode
        End Get
        Set(ByVal value As String)
            m_ShippingMode = value
        End Set
    End Property

    Public Property Carrier() As String
        Get
            Return m_Carrier
        End Get
        Set(ByVal value As String)
            m_Carrier = value
        End Set
    End Property

    Public Property Trucker() As String
        Get
            Return m_Trucker
        End Get
        Set(ByVal value As String)
            m_Trucker = value
        End Set
    End Property

    Public Property VehicleNo() As String
        Get
            Return m_VehicleNo
        End Get
        Set(ByVal value As String)
            m_VehicleNo = value
        End Set
    End Property

    Public Property VesselNo() As String
        Get
            Return m_VesselNo
        End Get
        Set(ByVal value As String)
            m_VesselNo = value
        End Set
    End Property

    Public Property ContainerNo() As String
        Get
            Return m_ContainerNo
        End Get
        Set(ByVal value As String)
            m_ContainerNo = value
        End Set
    End Property

    Public Property AWBNo() As String
        Get
            Return m_AWBNo
        End Get
        Set(ByVal value As String)
            m_AWBNo = value
        End Set
    End Property

    Public Property HAWBNo() As String
        Get
            Return m_HAWBNo
        End Get
        Set(ByVal value As String)
            m_HAWBNo = value
        End Set
    End Property

    Public Property BOLNo() As String
        Get
            Return m_BOLNo
        End Get
        Set(ByVal value As String)
            m_BOLNo = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only; set only by GetReceiptHeader, and a blank value there also stops the pallet
    ''' lookup.
    ''' </summary>
    Public ReadOnly Property Status() As String
        Get
            Return m_Status
        End Get
    End Property

    ''' <summary>
    ''' Returns the live internal list rather than a copy, so callers that add or remove items
    ''' change this object's state, and each reload clears it in place.
    ''' </summary>
    Public ReadOnly Property PalletList() As List(Of String)
        Get
            Return m_PalletList
        End Get
    End Property

    Public ReadOnly Property ReceiptExists() As Boolean
        Get
            Return m_ReceiptExists
        End Get
    End Property

End Class
