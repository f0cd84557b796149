' Loads one order record, keyed by a client code and an order number, from SQL Server through two
' stored procedures: one returns the header and one returns the lines. Setting both keys in the
' constructor, or setting PONo, runs GetPOHeader and then GetPODetail. Both methods build the two
' shared commands on first use through InitCommandText and read through the one shared reader
' field. The header goes into private fields, and each detail row becomes a clsPODetailLine in
' PODetailList. Lookup errors are swallowed, so callers see a missing order only as POExists False
' and an empty list.
Imports System.Data.SqlClient

Public Class clsPO

    ''' <summary>
    ''' Both commands are built once by InitCommandText and reused for every lookup by this
    ''' instance; only their parameter values change between calls.
    ''' </summary>
    Dim cmd1 As New SqlClient.SqlCommand
    Dim cmd2 As New SqlClient.SqlCommand
    ''' <summary>
    ''' Shared by GetPOHeader and GetPODetail. On the normal path each method closes it before
    ''' returning, so the next method can assign a new reader to it.
    ''' </summary>
    Dim rdr As SqlDataReader

    ''' <summary>
    ''' Set True only when the header procedure returns at least one row, and reset to False by
    ''' ClearPOHeader at the start of every header lookup.
    ''' </summary>
    Private m_POExists As Boolean
    Private m_Client As String
    Private m_PONo As String
    ''' <summary>
    ''' Created once, then cleared and refilled in place, so a list obtained earlier from
    ''' PODetailList reflects later reloads.
    ''' </summary>
    Private m_PODetailList As New List(Of clsPODetailLine)
    Private m_PORefNo As String
    Private m_POType As String
    Private m_Status As String
    Private m_Remarks As String
    Private m_PODate As Date


    ''' <summary>
    ''' A load happens only when both keys are non-empty; with the defaults the object stays blank
    ''' until PONo is set. The header loads before the detail, but a header failure does not stop
    ''' the detail lookup.
    ''' </summary>
    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InPONo As String = "")
        m_Client = InClient
        m_PONo = InPONo
        If m_Client <> "" And m_PONo <> "" Then
            GetPOHeader()
            GetPODetail()
        End If
    End Sub

    Private Sub ClearPOHeader()
        m_PORefNo = ""
        m_POType = ""
        m_Status = ""
        m_Remarks = ""
        ' 1/1/1900 marks an unset date here, the same value clsPickLine.Clear uses.
        m_PODate = #1/1/1900#
        m_POExists = False
    End Sub
    ''' <summary>
    ''' Clearing first means a failed or empty lookup leaves a blank header with POExists False
    ''' instead of the previous order's values. Example: after loading order 100, setting PONo to
    ''' 999 with no matching row gives an empty Status and POExists False.
    ''' </summary>
    Public Sub GetPOHeader()
        ClearPOHeader()
        If m_Client = "" Or m_PONo = "" Then
            Exit Sub
        End If

        ' Called here as well as in GetPODetail, so either method can run first on a new instance.
        InitCommandText()

        TestConnection(cmd1)

        ' Values are set by parameter name, so these names must match the ones created in
        ' InitCommandText.
        cmd1.Parameters("@client").Value = m_Client
        cmd1.Parameters("@po_no").Value = m_PONo
        Try
            rdr = cmd1.ExecuteReader()
        Catch ex As Exception
            ' An execution error returns with the cleared header, so to callers it looks the same
            ' as an order that does not exist.
            Exit Sub
        End Try

        Try
            ' Only the first row is used; Exit Do ends the loop after it, and any further rows
            ' from the procedure are ignored.
            Do While rdr.Read = True
                m_Status = rdr("po_status").ToString
                m_POType = rdr("po_type").ToString
                m_PORefNo = rdr("po_ref_no").ToString
                m_Remarks = rdr("po_remarks").ToString
                m_PODate = DBDate(rdr("create_date"))
                ' Set last, so an exception while reading an earlier column leaves POExists False
                ' even though some header fields may already hold values.
                m_POExists = True

                Exit Do
            Loop
        Catch ex As Exception
        End Try

        Try
            ' Only SqlException is caught here; any other exception from Close reaches the caller.
            rdr.Close()
        Catch ex As SqlException
        End Try
    End Sub

    Public Sub GetPODetail()
        ' Cleared before the key check, so empty keys also leave an empty list.
        m_PODetailList.Clear()

        If m_Client = "" Or m_PONo = "" Then
            Exit Sub
        End If

        InitCommandText()

        TestConnection(cmd2)

        cmd2.Parameters("@client").Value = m_Client
        cmd2.Parameters("@po_no").Value = m_PONo
        Try
            ' As in GetPOHeader, an execution error returns quietly, leaving the list empty.
            rdr = cmd2.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try

        Dim LineCount As Integer = 0

        Try
            Dim NewLine As clsPODetailLine
            ' An error on any row ends the loop silently and empties the list, so callers never
            ' see only the first part of an order.
            Do While rdr.Read = True
                ' A new object is created for each row, so every list entry is a separate
                ' instance.
                NewLine = New clsPODetailLine
                With NewLine
                    .Status = rdr("pd_status").ToString
                    .ItemNo = rdr("item_no").ToString
                    ' Numeric and date columns go through DBDouble, DBDate and DBInt rather than
                    ' direct casts, while text columns use ToString.
                    .Qty = DBDouble(rdr("qty"))
                    .QtyRcvd = DBDouble(rdr("qty_rcvd"))
                    .UOM = rdr("uom").ToString
                    .Grade = rdr("grade").ToString
                    .LotNo = rdr("lot_no").ToString
                    .BatchNo = rdr("batch_no").ToString
                    .ItemSize = rdr("item_size").ToString
                    .ItemColor = rdr("item_color").ToString
                    .ItemClass = rdr("item_class").ToString
                    .Supplier = rdr("supplier").ToString
                    .Owner = rdr("owner").ToString
                    .CountryOrigin = rdr("country_origin").ToString
                    .PPQPacking = rdr("ppq_packing").ToString
                    .PPQQty = DBDouble(rdr("ppq_qty"))
                    .UDF1 = rdr("udf1").ToString
                    .UDF2 = rdr("udf2").ToString
                    .UDF3 = rdr("udf3").ToString
                    .UDF4 = rdr("udf4").ToString
                    .UDF5 = rdr("udf5").ToString
                    .LineRemark = rdr("line_remark").ToString
                    .ExpiryDate = DBDate(rdr("expiry_date"))
                    ' MfgDate is filled from the prod_date column; here the column name does not
                    ' match the property name.
                    .MfgDate = DBDate(rdr("prod_date"))
                    .ItemHeight = DBDouble(rdr("item_height"))
                    .ItemWidth = DBDouble(rdr("item_width"))
                    .ItemDepth = DBDouble(rdr("item_depth"))
                    .ItemWeight = DBDouble(rdr("item_weight"))
                    ' Rows are added in the order the procedure returns them; the list is not
                    ' sorted by LineNo here.
                    .LineNo = DBInt(rdr("line_no"))
                    .Currency = rdr("currency").ToString
                    .UnitCost = DBDouble(rdr("unit_cost"))
                    .ReqDeliveryDate = DBDate(rdr("req_delivery_date"))
                    .ItemDescription = rdr("item_description").ToString
                    .SupplierRefNo = rdr("supplier_ref_no").ToString
                End With
                m_PODetailList.Add(NewLine)

                LineCount += 1
            Loop
        Catch ex As Exception
            m_PODetailList.Clear()
        End Try

        Try
            rdr.Close()
        Catch ex As SqlException
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both commands whenever either one has no CommandText, which is the case on the
    ''' first call for a new instance; later calls change nothing. Parameters start with empty
    ''' values and are overwritten by name before each execution.
    ''' </summary>
    Private Sub InitCommandText()
        If cmd1.CommandText = "" Or cmd2.CommandText = "" Then
            cmd1.CommandType = CommandType.StoredProcedure
            ' Each procedure takes @client and @po_no, the same two keys that decide whether
            ' loading happens.
            cmd1.CommandText = "rf3_get_po"
            cmd1.Parameters.Clear()
            cmd1.Parameters.Add(New SqlParameter("@client", ""))
            cmd1.Parameters.Add(New SqlParameter("@po_no", ""))

            cmd2.CommandType = CommandType.StoredProcedure
            cmd2.CommandText = "rf3_get_po_detail"
            cmd2.Parameters.Clear()
            cmd2.Parameters.Add(New SqlParameter("@client", ""))
            cmd2.Parameters.Add(New SqlParameter("@po_no", ""))
        End If
    End Sub

    ''' <summary>
    ''' Unlike PONo, setting Client does not reload. Set Client first and PONo second; in the
    ''' reverse order the load uses the previous client.
    ''' </summary>
    Public Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal Value As String)
            m_Client = Value
        End Set
    End Property
    Public Property PONo() As String
        Get
            Return m_PONo
        End Get
        Set(ByVal Value As String)
            ' Every assignment reloads header and detail, even when the value is unchanged. An
            ' empty value clears both without a database call.
            m_PONo = Value
            GetPOHeader()
            GetPODetail()
        End Set
    End Property
    ''' <summary>
    ''' Returns the internal list itself rather than a new one, so changes a caller makes to it last
    ''' until the next GetPODetail.
    ''' </summary>
    Public ReadOnly Property PODetailList() As List(Of clsPODetailLine)
        Get
            Return m_PODetailList
        End Get
    End Property
    ''' <summary>
    ''' The header setters change only the in-memory value. Nothing in this class writes them back,
    ''' and the next reload overwrites them.
    ''' </summary>
    Public Property PORefNo() As String
        Get
            Return m_PORefNo
        End Get
        Set(ByVal Value As String)
            m_PORefNo = Value
        End Set
    End Property
    Public Property POType() As String
        Get
            Return m_POType
        End Get
        Set(ByVal Value As String)
            m_POType = Value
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
    Public Property Remarks() As String
        Get
            Return m_Remarks
        End Get
        Set(ByVal Value As String)
            m_Remarks = Value
        End Set
    End Property
    Public Property PODate() As Date
        Get
            Return m_PODate
        End Get
        Set(ByVal Value As Date)
            m_PODate = Value
        End Set
    End Property
    ''' <summary>
    ''' Read-only because only GetPOHeader sets it.
    ''' </summary>
    Public ReadOnly Property POExists() As Boolean
        Get
            Return m_POExists
        End Get
    End Property

End Class

''' <summary>
''' Holds one row returned by the detail procedure. GetPODetail creates and fills one instance per
''' row; the class only stores values.
''' </summary>
Public Class clsPODetailLine
    Private m_LineNo As Integer
    Private m_Status As String
    Private m_ItemNo As String
    Private m_UOM As String
    ''' <summary>
    ''' Qty and QtyRcvd are stored as read; nothing here derives a balance from them.
    ''' </summary>
    Private m_Qty As Double
    Private m_QtyRcvd As Double
    Private m_Grade As String
    Private m_LotNo As String
    Private m_BatchNo As String
    Private m_ItemSize As String
    Private m_ItemColor As String
    Private m_ItemClass As String
    ''' <summary>
    ''' Nothing in this class assigns 1/1/1900, so an unassigned date reads as Date's default
    ''' minimum.
    ''' </summary>
    Private m_ExpiryDate As Date
    Private m_MfgDate As Date
    Private m_ItemHeight As Double
    Private m_ItemWidth As Double
    Private m_ItemDepth As Double
    Private m_ItemWeight As Double
    Private m_PPQPacking As String
    Private m_PPQQty As Double
    Private m_CountryOrigin As String
    Private m_Supplier As String
    Private m_Owner As String
    Private m_UDF1 As String
    Private m_UDF2 As String
    Private m_UDF3 As String
    Private m_UDF4 As String
    Private m_UDF5 As String
    Private m_LineRemark As String
    Private m_SupplierRefNo As String
    Private m_Currency As String
    Private m_UnitCost As Double
    Private m_ReqDeliveryDate As Date
    Private m_ItemDescription As String

    Public Property LineNo() As Integer
        Get
            Return m_LineNo
        End Get
        Set(ByVal Value As Integer)
            m_LineNo = Value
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
    Public Property ItemNo() As String
        Get
            Return m_ItemNo
        End Get
        Set(ByVal Value As String)
            m_ItemNo = Value
        End Set
    End Property
    Public Property ItemDescription() As String
        Get
            Return m_ItemDescription
        End Get
        Set(ByVal Value As String)
            m_ItemDescription = Value
        End Set
    End Property
    Public Property UOM() As String
        Get
            Return m_UOM
        End Get
        Set(ByVal Value As String)
            m_UOM = Value
        End Set
    End Property
    Public Property Qty() As Double
        Get
            Return m_Qty
        End Get
        Set(ByVal Value As Double)
            m_Qty = Value
        End Set
    End Property
    Public Property QtyRcvd() As Double
        Get
            Return m_QtyRcvd
        End Get
        Set(ByVal Value As Double)
            m_QtyRcvd = Value
        End Set
    End Property
    Public Property Grade() As String
        Get
            Return m_Grade
        End Get
        Set(ByVal Value As String)
            m_Grade = Value
        End Set
    End Property
    Public Property LotNo() As String
        Get
            Return m_LotNo
        End Get
        Set(ByVal Value As String)
            m_LotNo = Value
        End Set
    End Property
    Public Property BatchNo() As String
        Get
            Return m_BatchNo
        End Get
        Set(ByVal Value As String)
            m_BatchNo = Value
        End Set
    End Property
    Public Property ItemSize() As String
        Get
            Return m_ItemSize
        End Get
        Set(ByVal Value As String)
            m_ItemSize = Value
        End Set
    End Property
    Public Property ItemColor() As String
        Get
            Return m_ItemColor
        End Get
        Set(ByVal Value As String)
            m_ItemColor = Value
        End Set
    End Property
    Public Property ItemClass() As String
        Get
            Return m_ItemClass
        End Get
        Set(ByVal Value As String)
            m_ItemClass = Value
        End Set
    End Property
    Public Property ExpiryDate() As Date
        Get
            Return m_ExpiryDate
        End Get
        Set(ByVal Value As Date)
            m_ExpiryDate = Value
        End Set
    End Property
    Public Property MfgDate() As Date
        Get
            Return m_MfgDate
        End Get
        Set(ByVal Value As Date)
            m_MfgDate = Value
        End Set
    End Property
    Public Property ItemHeight() As Double
        Get
            Return m_ItemHeight
        End Get
        Set(ByVal Value As Double)
            m_ItemHeight = Value
        End Set
    End Property
    Public Property ItemWidth() As Double
        Get
            Return m_ItemWidth
        End Get
        Set(ByVal Value As Double)
            m_ItemWidth = Value
        End Set
    End Property
    Public Property ItemDepth() As Double
        Get
            Return m_ItemDepth
        End Get
        Set(ByVal Value As Double)
            m_ItemDepth = Value
        End Set
    End Property
    Public Property ItemWeight() As Double
        Get
            Return m_ItemWeight
        End Get
        Set(ByVal Value As Double)
            m_ItemWeight = Value
        End Set
    End Property
    Public Property PPQPacking() As String
        Get
            Return m_PPQPacking
        End Get
        Set(ByVal Value As String)
            m_PPQPacking = Value
        End Set
    End Property
    Public Property PPQQty() As Double
        Get
            Return m_PPQQty
        End Get
        Set(ByVal Value As Double)
            m_PPQQty = Value
        End Set
    End Property
    Public Property CountryOrigin() As String
        Get
            Return m_CountryOrigin
        End Get
        Set(ByVal Value As String)
            m_CountryOrigin = Value
        End Set
    End Property
    Public Property Supplier() As String
        Get
            Return m_Supplier
        End Get
        Set(ByVal Value As String)
            m_Supplier = Value
        End Set
    End Property
    Public Property Owner() As String
        Get
            Return m_Owner
        End Get
        Set(ByVal Value As String)
            m_Owner = Value
        End Set
    End Property
    Public Property UDF1() As String
        Get
            Return m_UDF1
        End Get
        Set(ByVal Value As String)
            m_UDF1 = Value
        End Set
    End Property
    Public Property UDF2() As String
        Get
            Return m_UDF2
        End Get
        Set(ByVal Value As String)
            m_UDF2 = Value
        End Set
    End Property
    Public Property UDF3() As String
        Get
            Return m_UDF3
        End Get
        Set(ByVal Value As String)
            m_UDF3 = Value
        End Set
    End Property
    Public Property UDF4() As String
        Get
            Return m_UDF4
        End Get
        Set(ByVal Value As String)
            m_UDF4 = Value
        End Set
    End Property
    Public Property UDF5() As String
        Get
            Return m_UDF5
        End Get
        Set(ByVal Value As String)
            m_UDF5 = Value
        End Set
    End Property
    Public Property LineRemark() As String
        Get
            Return m_LineRemark
        End Get
        Set(ByVal Value As String)
            m_LineRemark = Value
        End Set
    End Property
    Public Property SupplierRefNo() As String
        Get
            Return m_SupplierRefNo
        End Get
        Set(ByVal Value As String)
            m_SupplierRefNo = Value
        End Set
    End Property
    Public Property Currency() As String
        Get
            Return m_Currency
        End Get
        Set(ByVal Value As String)
            m_Currency = Value
        End Set
    End Property
    Public Property UnitCost() As Double
        Get
            Return m_UnitCost
        End Get
        Set(ByVal Value As Double)
            m_UnitCost = Value
        End Set
    End Property
    Public Property ReqDeliveryDate() As Date
        Get
            Return m_ReqDeliveryDate
        End Get
        Set(ByVal Value As Date)
            m_ReqDeliveryDate = Value
        End Set
    End Property

End Class
