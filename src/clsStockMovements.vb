' Holds one stock movement record as public fields and properties, fills it from the current row
' of a SqlDataReader and resets it to defaults. Several pairs of properties share one private
' backing field, so writing either name changes both: activity/activity_no, mfg_date/prod_date,
' origin_country/country_origin and user_id/maker. The pallet properties convert between a stored
' pallet number and a form with one extra trailing character. LoadFields copies each column
' through these fields and properties, with optional columns wrapped in Try blocks that fall back
' to defaults. qty_bal derives the remaining quantity from qty, qty_moved and status.
Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class clsStockMovements

#Region " Variable Declarations "
    Public row_id As Long
    Public rec_num As Long
    Public wo_no As String
    Public so_no As String
    Public ref_no As String
    Public receipt_no As String
    Public client As String
    Public customer As String
    Public item_no As String
    Public item_description As String
    Public line_no As Integer
    Public task_no As Integer
    Private m_activity_no As Integer
    Public priority As Integer
    Public movement_type As String
    Private m_pallet_no_from As String
    Public zone_from As String
    Public warehouse_from As String
    Public location_from As String
    Public zone_type_from As String
    Private m_pallet_no_to As String
    Public zone_to As String
    Public zone_type_to As String
    Public warehouse_to As String
    Public location_to As String
    Public loose_pack_flag As String
    Public uom As String
    Public qty As Decimal
    Public qty_moved As Decimal
    ''' <summary>
    ''' Starts True and is set back to True by Clear; only LoadFields sets it False, and only when
    ''' the qty_moved column converts without an exception.
    ''' </summary>
    Public qty_moved_isnull As Boolean = True
    Public status As String
    Public reason_code As String
    Public remark As String
    Public grade As String
    Public lot_no As String
    Public custom_lot_no As String
    Public custom_permit_no As String
    Public batch_no As String
    Public expiry_date As Date
    Private m_mfg_date As Date
    Public item_class As String
    Public item_color As String
    Public item_size As String
    Private m_country_of_origin As String
    Public custom_type As String
    Public ppq_packing As String
    Public ppq_qty As Decimal
    Public udf1 As String
    Public udf2 As String
    Public udf3 As String
    Public udf4 As String
    Public udf5 As String
    Public user_defined As String
    Public create_date As Date
    Private m_user_id As String
    Public catch_weight As Decimal
    Public serial_no_flag As String
    Public assigned_to As String
#End Region

#Region " Variable Redirection "
    ''' <summary>
    ''' Both activity_no and activity read and write m_activity_no; LoadFields fills it from the
    ''' "activity" column through activity_no.
    ''' </summary>
    Public Property activity_no() As Integer
        Get
            Return m_activity_no
        End Get
        Set(ByVal value As Integer)
            m_activity_no = value
        End Set
    End Property
    Public Property activity() As Integer
        Get
            Return m_activity_no
        End Get
        Set(ByVal value As Integer)
            m_activity_no = value
        End Set
    End Property
    Public Property pallet_no_from() As String
        Get
            Return m_pallet_no_from
        End Get
        Set(ByVal value As String)
            m_pallet_no_from = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the stored pallet number with "0" appended, so stored "P12" reads as "P120". The
    ''' setter drops the last character whatever it is, so setting "P120" stores "P12". Empty maps
    ''' to empty both ways, and a Nothing value compares equal to "" in VB, so it is also stored as
    ''' "".
    ''' </summary>
    Public Property pallet_from() As String
        Get
            If m_pallet_no_from = "" Then
                Return ""
            Else
                Return m_pallet_no_from + "0"
            End If
        End Get
        Set(ByVal value As String)
            If value = "" Then
                m_pallet_no_from = ""
            Else
                m_pallet_no_from = value.Substring(0, value.Length - 1)
            End If
        End Set
    End Property
    Public Property pallet_no_to() As String
        Get
            Return m_pallet_no_to
        End Get
        Set(ByVal value As String)
            m_pallet_no_to = value
        End Set
    End Property
    ''' <summary>
    ''' Works the same way as pallet_from, but on m_pallet_no_to.
    ''' </summary>
    Public Property pallet_to() As String
        Get
            If m_pallet_no_to = "" Then
                Return ""
            Else
                Return m_pallet_no_to + "0"
            End If
        End Get
        Set(ByVal value As String)
            If value = "" Then
                m_pallet_no_to = ""
            Else
                m_pallet_no_to = value.Substring(0, value.Length - 1)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns 0 when status equals "CLOSED", otherwise qty minus qty_moved: qty 10 and qty_moved 4
    ''' give 6. The result is negative if qty_moved exceeds qty. When qty_moved was null on load it
    ''' is 0, so the balance equals qty.
    ''' </summary>
    Public Function qty_bal() As Decimal
        If status = "CLOSED" Then
            Return 0
        Else
            Return (qty - qty_moved)
        End If
    End Function
    ''' <summary>
    ''' mfg_date and prod_date share m_mfg_date; LoadFields fills it from the "prod_date" column.
    ''' </summary>
    Public Property mfg_date() As Date
        Get
            Return m_mfg_date
        End Get
        Set(ByVal value As Date)
            m_mfg_date = value
        End Set
    End Property
    Public Property prod_date() As Date
        Get
            Return m_mfg_date
        End Get
        Set(ByVal value As Date)
            m_mfg_date = value
        End Set
    End Property
    ''' <summary>
    ''' origin_country and country_origin share m_country_of_origin.
    ''' </summary>
    Public Property origin_country() As String
        Get
            Return m_country_of_origin
        End Get
        Set(ByVal value As String)
            m_country_of_origin = value
        End Set
    End Property
    Public Property country_origin() As String
        Get
            Return m_country_of_origin
        End Get
        Set(ByVal value As String)
            m_country_of_origin = value
        End Set
    End Property
    ''' <summary>
    ''' user_id and maker share m_user_id; LoadFields writes it through maker from the "maker"
    ''' column.
    ''' </summary>
    Public Property user_id() As String
        Get
            Return m_user_id
        End Get
        Set(ByVal value As String)
            m_user_id = value
        End Set
    End Property
    Public Property maker() As String
        Get
            Return m_user_id
        End Get
        Set(ByVal value As String)
            m_user_id = value
        End Set
    End Property
#End Region

#Region " Clear and Load Methods "
    ''' <summary>
    ''' Resets strings to "", dates to 1/1/1900 and row_id, rec_num, qty and catch_weight to 0.
    ''' line_no, task_no, activity_no, priority and ppq_qty are set to -1, whereas LoadFields falls
    ''' back to 0 for task_no, activity_no and priority.
    ''' </summary>
    Public Sub Clear()
        row_id = 0
        rec_num = 0
        wo_no = ""
        so_no = ""
        ref_no = ""
        receipt_no = ""
        client = ""
        customer = ""
        item_no = ""
        line_no = -1
        task_no = -1
        activity_no = -1
        priority = -1
        movement_type = ""
        pallet_no_from = ""
        zone_from = ""
        zone_type_from = ""
        warehouse_from = ""
        location_from = ""
        pallet_no_to = ""
        zone_to = ""
        zone_type_to = ""
        warehouse_to = ""
        location_to = ""
        loose_pack_flag = ""
        uom = ""
        qty = 0
        qty_moved = 0
        qty_moved_isnull = True
        status = ""
        reason_code = ""
        remark = ""
        grade = ""
        lot_no = ""
        custom_lot_no = ""
        custom_permit_no = ""
        batch_no = ""
        expiry_date = #1/1/1900#
        mfg_date = #1/1/1900#
        item_class = ""
        item_color = ""
        item_size = ""
        country_origin = ""
        custom_type = ""
        ppq_packing = ""
        ppq_qty = -1
        udf1 = ""
        udf2 = ""
        udf3 = ""
        udf4 = ""
        udf5 = ""
        user_defined = ""
        create_date = #1/1/1900#
        user_id = ""
        catch_weight = 0
        serial_no_flag = ""
        assigned_to = ""
    End Sub
    ''' <summary>
    ''' Reads the reader's current row, so the caller must already have advanced it with Read.
    ''' Several column names differ from field names, for example works_order to wo_no, area_from to
    ''' zone_from and custom_lot to custom_lot_no. Unguarded columns throw if they are absent.
    ''' ToString on a DBNull value gives "", so string columns tolerate nulls.
    ''' </summary>
    Public Shared Sub LoadFields(ByRef rt As clsStockMovements, ByRef rdr As SqlDataReader)
        rt.row_id = rdr("row_id")
        rt.rec_num = rdr("rec_num")
        rt.wo_no = rdr("works_order").ToString()
        rt.ref_no = rdr("reference_no").ToString()
        rt.so_no = rdr("sales_order").ToString()
        rt.client = rdr("client").ToString()
        rt.customer = rdr("customer").ToString()
        rt.item_no = rdr("item_no").ToString()
        rt.item_description = rdr("item_description").ToString()
        ' A missing column or a DBNull value that cannot convert to Integer raises an exception;
        ' the Catch then substitutes the default instead of aborting the load.
        Try
            rt.line_no = rdr("line_no")
        Catch ex As Exception
            rt.line_no = -1
        End Try
        Try
            rt.task_no = rdr("task_no")
        Catch ex As Exception
            rt.task_no = 0
        End Try
        Try
            rt.activity_no = rdr("activity")
        Catch ex As Exception
            rt.activity_no = 0
        End Try
        Try
            rt.priority = rdr("priority")
        Catch ex As Exception
            rt.priority = 0
        End Try
        rt.movement_type = rdr("movement_type").ToString()
        ' Goes through the pallet_from setter, so the column value loses its last character before
        ' it is stored in m_pallet_no_from.
        rt.pallet_from = rdr("pallet_from").ToString()
        rt.warehouse_from = rdr("warehouse_from").ToString()
        rt.zone_from = rdr("area_from").ToString()
        ' ToString cannot fail on DBNull, so this Catch only handles the column being absent from
        ' the result set.
        Try
            rt.zone_type_from = rdr("zone_type_from").ToString()
        Catch ex As Exception
            rt.zone_type_from = ""
        End Try
        rt.location_from = rdr("location_from").ToString()
        ' Like pallet_from, the setter strips the last character of the "pallet_to" value.
        rt.pallet_to = rdr("pallet_to").ToString()
        rt.warehouse_to = rdr("warehouse_to").ToString()
        rt.zone_to = rdr("area_to").ToString()
        Try
            rt.zone_type_to = rdr("zone_type_to").ToString()
        Catch ex As Exception
            rt.zone_type_to = ""
        End Try
        rt.location_to = rdr("location_to").ToString()
        rt.loose_pack_flag = rdr("loose_pack").ToString()
        rt.uom = rdr("uom").ToString
        rt.qty = CDbl2(rdr("qty"))
        ' The isnull flag is cleared only after the assignment succeeds. A DBNull value fails the
        ' Decimal conversion, so the Catch leaves qty_moved at 0 and marks it null.
        Try
            rt.qty_moved = rdr("qty_moved")
            rt.qty_moved_isnull = False
        Catch ex As Exception
            rt.qty_moved = 0
            rt.qty_moved_isnull = True
        End Try
        rt.status = rdr("status").ToString
        rt.reason_code = rdr("reason_code").ToString
        rt.remark = rdr("remark").ToString
        rt.grade = rdr("grade").ToString
        rt.lot_no = rdr("lot_no").ToString
        rt.custom_lot_no = rdr("custom_lot").ToString
        rt.custom_permit_no = rdr("custom_permit_no").ToString
        rt.batch_no = rdr("batch_no").ToString
        rt.expiry_date = DBDate(rdr("expiry_date"))
        rt.mfg_date = DBDate(rdr("prod_date"))
        rt.item_class = rdr("item_class").ToString
        rt.item_color = rdr("item_color").ToString
        rt.item_size = rdr("item_size").ToString
        rt.country_origin = rdr("origin_country").ToString
        rt.custom_type = rdr("custom_type").ToString
        rt.ppq_packing = rdr("ppq_packing").ToString
        rt.ppq_qty = DBDouble(rdr("ppq_qty"))
        rt.udf1 = rdr("udf1").ToString
        rt.udf2 = rdr("udf2").ToString
        rt.udf3 = rdr("udf3").ToString
        rt.udf4 = rdr("udf4").ToString
        rt.udf5 = rdr("udf5").ToString
        rt.user_defined = rdr("user_defined").ToString
        rt.create_date = DBDate(rdr("create_date"))
        ' Writing maker sets m_user_id, so user_id returns this value afterwards.
        rt.maker = rdr("maker").ToString
        rt.catch_weight = DBDouble(rdr("catch_weight"))
        ' Like zone_type_from, these two columns may be absent from the query, and in that case
        ' they default to "".
        Try
            rt.serial_no_flag = rdr("serial_no_flag").ToString
        Catch ex As Exception
            rt.serial_no_flag = ""
        End Try
        Try
            rt.assigned_to = rdr("assigned_to").ToString
        Catch ex As Exception
            rt.assigned_to = ""
        End Try
    End Sub
#End Region

End Class
