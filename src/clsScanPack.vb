Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary
Imports System.Collections
''' <summary>
''' Properties of SO detail
''' </summary>
Public Class clsSODetail
#Region "Private Variables"
    ''' <summary>
    ''' so_detail.line_no
    ''' </summary>
    Private m_LineNo As Integer

    ''' <summary>
    ''' so_detail.item_no
    ''' </summary>
    Private m_ItemNo As String

    ''' <summary>
    ''' so_detail.uom
    ''' </summary>
    Private m_UOM As String

    ''' <summary>
    ''' so_detail.qty_requested (so_delivery.original_qty_requested if delivery_number)
    ''' </summary>
    Private m_QtyRequested As Double

    ''' <summary>
    ''' so_detail.qty_picked (so_delivery.qty_requested if delivery_number)
    ''' </summary>
    Private m_QtyPicked As Double

    ''' <summary>
    ''' so_detail.qty_backorder
    ''' </summary>
    Private m_QtyBackorder As Double

    ''' <summary>
    ''' so_detail.qty_scanpack
    ''' </summary>
    Private m_QtyScanpack As Double
    ''' <summary>
    ''' so_detail.status
    ''' </summary>
    Private m_Status As String
    ''' <summary>
    ''' Unlike m_Status this has no so_detail column of its own; it holds the status text shown for
    ''' the line and is cleared together with the rest.
    ''' </summary>
    Private m_DisplayedStatus As String

    ''' <summary>
    ''' so_detail.grade
    ''' </summary>
    Private m_Grade As String

    ''' <summary>
    ''' so_detail.lot_no
    ''' </summary>
    Private m_LotNo As String

    ''' <summary>
    ''' so_detail.batch_no
    ''' </summary>
    Private m_BatchNo As String

    ''' <summary>
    ''' so_detail.custom_lot_no
    ''' </summary>
    Private m_CustomLotNo As String

    ''' <summary>
    ''' so_detail.item_size
    ''' </summary>
    Private m_ItemSize As String

    ''' <summary>
    ''' so_detail.item_class
    ''' </summary>
    Private m_ItemClass As String

    ''' <summary>
    ''' so_detail.item_color
    ''' </summary>
    Private m_ItemColor As String

    ''' <summary>
    ''' so_detail.country_of_origin
    ''' </summary>
    Private m_CountryOrigin As String

    ''' <summary>
    ''' so_detail.mfg_date
    ''' </summary>
    Private m_MfgDate As Date

    ''' <summary>
    ''' so_detail.expiry_date
    ''' </summary>
    Private m_ExpiryDate As Date

    ''' <summary>
    ''' so_detail.receipt_date
    ''' </summary>
    Private m_ReceiptDate As Date

    ''' <summary>
    ''' so_detail.delivery_date
    ''' </summary>
    Private m_DeliveryDate As Date

    ''' <summary>
    ''' so_detail.owner
    ''' </summary>
    Private m_Owner As String

    ''' <summary>
    ''' so_detail.udf1
    ''' </summary>
    Private m_UDF1 As String

    ''' <summary>
    ''' so_detail.udf2
    ''' </summary>
    Private m_UDF2 As String

    ''' <summary>
    ''' so_detail.udf3
    ''' </summary>
    Private m_UDF3 As String

    ''' <summary>
    ''' so_detail.udf4
    ''' </summary>
    Private m_UDF4 As String

    ''' <summary>
    ''' so_detail.udf5
    ''' </summary>
    Private m_UDF5 As String

    ''' <summary>
    ''' so_detail.udf6
    ''' </summary>
    Private m_UDF6 As String

    ''' <summary>
    ''' so_detail.udf7
    ''' </summary>
    Private m_UDF7 As String

    ''' <summary>
    ''' so_detail.udf8
    ''' </summary>
    Private m_UDF8 As String

    ''' <summary>
    ''' so_detail.udf9
    ''' </summary>
    Private m_UDF9 As String

    ''' <summary>
    ''' so_detail.udf10
    ''' </summary>
    Private m_UDF10 As String

    ''' <summary>
    ''' so_detail.supplier
    ''' </summary>
    Private m_Supplier As String

#End Region

    ''' <summary>
    ''' Clear SO_Detail variables
    ''' </summary>
    Public Sub Clear()
        m_LineNo = 0
        m_ItemNo = ""
        m_UOM = ""
        m_QtyRequested = 0
        m_QtyPicked = 0
        m_QtyBackorder = 0
        m_QtyScanpack = 0
        m_Status = ""
        m_DisplayedStatus = ""
        m_Grade = ""
        m_LotNo = ""
        m_BatchNo = ""
        m_CustomLotNo = ""
        m_ItemSize = ""
        m_ItemClass = ""
        m_ItemColor = ""
        m_CountryOrigin = ""
        ' 1/1/1900 stands for "no date" in all four date fields, so a cleared line should be
        ' tested against #1/1/1900#, not Date.MinValue or Nothing.
        m_MfgDate = #1/1/1900#
        m_ExpiryDate = #1/1/1900#
        m_ReceiptDate = #1/1/1900#
        m_DeliveryDate = #1/1/1900#
        m_Owner = ""
        m_UDF1 = ""
        m_UDF2 = ""
        m_UDF3 = ""
        m_UDF4 = ""
        m_UDF5 = ""
        m_UDF6 = ""
        m_UDF7 = ""
        m_UDF8 = ""
        m_UDF9 = ""
        m_UDF10 = ""
        m_Supplier = ""
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Set/get SO line no.
    ''' </summary>
    Public Property LineNo() As Integer
        Get
            Return m_LineNo
        End Get
        Set(ByVal Value As Integer)
            m_LineNo = Value
        End Set
    End Property


    ''' <summary>
    ''' Set/get SO line Item Number
    ''' </summary>
    Public Property ItemNo() As String
        Get
            Return m_ItemNo
        End Get
        Set(ByVal Value As String)
            m_ItemNo = Value
        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line UOM
    ''' </summary>
    Public Property UOM() As String
        Get
            Return m_UOM
        End Get
        Set(ByVal Value As String)
            m_UOM = Value
        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Qty Request
    ''' </summary>
    Public Property QtyRequested() As Double
        Get
            Return m_QtyRequested
        End Get
        Set(ByVal Value As Double)
            m_QtyRequested = Value
        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Qty Picked
    ''' </summary>
    Public Property QtyPicked() As Double
        Get
            Return m_QtyPicked
        End Get
        Set(ByVal Value As Double)
            m_QtyPicked = Value
        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Qty Backorder 
    ''' </summary>
    Public Property QtyBackorder() As Double
        Get
            Return m_QtyBackorder
        End Get
        Set(ByVal Value As Double)
            m_QtyBackorder = Value
        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Qty Scanpack
    ''' </summary>
    Public Property QtyScanpack() As Double
        Get
            Return m_QtyScanpack
        End Get
        Set(ByVal Value As Double)
            m_QtyScanpack = Value

        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Status
    ''' </summary>
    Public Property Status() As String
        Get
            Return m_Status
        End Get
        Set(ByVal Value As String)
            m_Status = Value

        End Set
    End Property
    ''' <summary>
    ''' Display Status at so_line level
    ''' </summary>
    Public Property DisplayedStatus() As String
        Get
            Return m_DisplayedStatus
        End Get
        Set(ByVal Value As String)
            m_DisplayedStatus = Value
        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Grade
    ''' </summary>
    Public Property Grade() As String
        Get
            Return m_Grade
        End Get
        Set(ByVal Value As String)
            m_Grade = Value

        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Lot No
    ''' </summary>
    Public Property LotNo() As String
        Get
            Return m_LotNo
        End Get
        Set(ByVal Value As String)
            m_LotNo = Value

        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Batch No
    ''' </summary>
    Public Property BatchNo() As String
        Get
            Return m_BatchNo
        End Get
        Set(ByVal Value As String)
            m_BatchNo = Value

        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Custom Lot No
    ''' </summary>
    Public Property CustomLotNo() As String
        Get
            Return m_CustomLotNo
        End Get
        Set(ByVal Value As String)
            m_CustomLotNo = Value


        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line item size
    ''' </summary>
    Public Property ItemSize() As String
        Get
            Return m_ItemSize
        End Get
        Set(ByVal Value As String)
            m_ItemSize = Value

        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line item class
    ''' </summary>
    Public Property ItemClass() As String
        Get
            Return m_ItemClass
        End Get
        Set(ByVal Value As String)
            m_ItemClass = Value

        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line item color
    ''' </summary>
    Public Property ItemColor() As String
        Get
            Return m_ItemColor
        End Get
        Set(ByVal Value As String)
            m_ItemColor = Value

        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Country Origin
    ''' </summary>
    Public Property CountryOrigin() As String
        Get
            Return m_CountryOrigin
        End Get
        Set(ByVal Value As String)
            m_CountryOrigin = Value

        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Manufacture Date
    ''' </summary>
    Public Property MfgDate() As Date
        Get
            Return m_MfgDate
        End Get
        Set(ByVal Value As Date)
            m_MfgDate = Value

        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Expiry Date
    ''' </summary>
    Public Property ExpiryDate() As Date
        Get
            Return m_ExpiryDate
        End Get
        Set(ByVal Value As Date)
            m_ExpiryDate = Value

        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Receipt Date
    ''' </summary>
    Public Property ReceiptDate() As Date
        Get
            Return m_ReceiptDate
        End Get
        Set(ByVal Value As Date)
            m_ReceiptDate = Value

        End Set
    End Property
    ''' <summary>
    ''' Set/get SO line Delivery Date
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
    ''' Get/set owner
    ''' </summary>
    Public Property Owner() As String
        Get
            Return m_Owner
        End Get
        Set(ByVal Value As String)
            m_Owner = Value
        End Set
    End Property
    ''' <summary>
    ''' Get/set udf1
    ''' </summary>
    Public Property UDF1() As String
        Get
            Return m_UDF1
        End Get
        Set(ByVal Value As String)
            m_UDF1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Get/set udf2
    ''' </summary>
    Public Property UDF2() As String
        Get
            Return m_UDF2
        End Get
        Set(ByVal Value As String)
            m_UDF2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Get/set udf3
    ''' </summary>
    Public Property UDF3() As String
        Get
            Return m_UDF3
        End Get
        Set(ByVal Value As String)
            m_UDF3 = Value
        End Set
    End Property
    ''' <summary>
    ''' Get/set udf4
    ''' </summary>
    Public Property UDF4() As String
        Get
            Return m_UDF4
        End Get
        Set(ByVal Value As String)
            m_UDF4 = Value
        End Set
    End Property
    ''' <summary>
    ''' Get/set udf5
    ''' </summary>
    Public Property UDF5() As String
        Get
            Return m_UDF5
        End Get
        Set(ByVal Value As String)
            m_UDF5 = Value
        End Set
    End Property
    ''' <summary>
    ''' Get/set udf6
    ''' </summary>
    Public Property UDF6() As String
        Get
            Return m_UDF6
        End Get
        Set(ByVal Value As String)
            m_UDF6 = Value
        End Set
    End Property
    ''' <summary>
    ''' Get/set udf7
    ''' </summary>
    Public Property UDF7() As String
        Get
            Return m_UDF7
        End Get
        Set(ByVal Value As String)
            m_UDF7 = Value
        End Set
    End Property
    ''' <summary>
    ''' Get/set udf8
    ''' </summary>
    Public Property UDF8() As String
        Get
            Return m_UDF8
        End Get
        Set(ByVal Value As String)
            m_UDF8 = Value
        End Set
    End Property
    ''' <summary>
    ''' Get/set udf9
    ''' </summary>
    Public Property UDF9() As String
        Get
            Return m_UDF9
        End Get
        Set(ByVal Value As String)
            m_UDF9 = Value
        End Set
    End Property
    ''' <summary>
    ''' Get/set udf10
    ''' </summary>
    Public Property UDF10() As String
        Get
            Return m_UDF10
        End Get
        Set(ByVal Value As String)
            m_UDF10 = Value
        End Set
    End Property
    ''' <summary>
    ''' Get/set supplier
    ''' </summary>
    Public Property Supplier() As String
        Get
            Return m_Supplier
        End Get
        Set(ByVal Value As String)
            m_Supplier = Value
        End Set
    End Property
#End Region
End Class

''' <summary>
''' Inventory match list for a SO item line
''' </summary>
Public Class clsSODetail_MatchingPallet
    ''' <summary>
    ''' One command is kept for the object's lifetime and reused on every lookup, and the reader is
    ''' held in a field between execution and Close.
    ''' </summary>
    Private cmd As New SqlCommand
    Private rdr As SqlDataReader

    'Input parameters for the stored procedure
    Private m_Client As String = ""
    ''' <summary>
    ''' These empty/zero defaults fail the check in GetMatchingPalletList, so no database call is
    ''' made until all three hold real values.
    ''' </summary>
    Private m_SONo As String = ""
    Private m_SOLineNo As Integer = 0

    ''' <summary>
    ''' Holds clsSODetail_MatchingPallet_Info items in the order the procedure returned them; it is
    ''' emptied at the start of every lookup, so results of two lookups never mix.
    ''' </summary>
    Private m_MatchingPalletList As New ArrayList()

    ''' <summary>
    ''' Fields are Friend, so only code in this assembly can read a pallet row.
    ''' </summary>
    Public Class clsSODetail_MatchingPallet_Info
        Friend SeqNo As Integer
        Friend PalletNo As String
        Friend Warehouse As String
        Friend Location As String
        Friend Qty As Double
        Friend UOM As String
        Friend Zone As String
        Friend RecNum As Long

    End Class

    ''' <summary>
    ''' Gets a list of pallets for a given so line
    ''' </summary>
    Public Sub Refresh()
        GetMatchingPalletList()
    End Sub

    ''' <summary>
    ''' Reads the pallets matching one SO line at once.
    ''' </summary>
    Public Sub New(ByVal InClient As String, ByVal InSONo As String, ByVal InSOLineNo As Integer)
        m_Client = InClient
        m_SONo = InSONo
        m_SOLineNo = InSOLineNo
        GetMatchingPalletList()
    End Sub


    ''' <summary>
    ''' Set SqlCommand variables
    ''' </summary>
    Private Sub InitCommandText()
        ' An empty CommandText marks a command not yet set up, so the parameters are added only on
        ' the first lookup and later lookups just overwrite their values.
        If cmd.CommandText = "" Then
            cmd.CommandType = CommandType.StoredProcedure   'indicates that your are calling a stored procedure
            cmd.CommandText = "rf3_pick_get_so_detail_matching_pallet"   ' Name of the stored procedure
            'set up the parameters for the stored procedure
            cmd.Parameters.Add(New SqlParameter("@client", ""))
            cmd.Parameters.Add(New SqlParameter("@so_no", ""))
            cmd.Parameters.Add(New SqlParameter("@so_line_no", 0))
            ' Variable-length output parameters need an explicit size, or ADO.NET rejects the
            ' command when it is executed; the procedure's status and message are cut to 10 and
            ' 255 characters.
            cmd.Parameters.Add(New SqlParameter("@sqlstatus", SqlDbType.NVarChar, 10)) 'SQL server return status  
            cmd.Parameters("@sqlstatus").Direction = ParameterDirection.Output
            cmd.Parameters.Add(New SqlParameter("@sqlmsg", SqlDbType.NVarChar, 255)) 'SQL server error message
            cmd.Parameters("@sqlmsg").Direction = ParameterDirection.Output
            ' For a ReturnValue parameter the name is not sent to the server, so it needs no @
            ' prefix.
            cmd.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))   'sp return value
            cmd.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End If
    End Sub

    ''' <summary>
    ''' Runs the match procedure for the current client, SO and line and rebuilds the list; no error
    ''' is raised, so a failed call and a line with no matching stock both leave the count at 0.
    ''' </summary>
    Private Sub GetMatchingPalletList()
        Dim pp As clsSODetail_MatchingPallet_Info
        Dim i As Integer

        ' Clearing first means an invalid input or a failed execution never leaves the previous
        ' line's pallets in the list.
        ClearList()
        ' Requires a client, an SO number and a line number of 1 or more; anything else returns
        ' with the list empty.
        If m_Client = "" Or m_SONo = "" Or m_SOLineNo <= 0 Then
            Exit Sub
        End If

        ' Rows are numbered from 1 in read order, so the third row read gets SeqNo 3.
        i = 0
        InitCommandText()

        ' TestConnection is called with the command before the parameters are filled and before
        ' every execution.
        TestConnection(cmd)
        cmd.Parameters("@client").Value = m_Client
        cmd.Parameters("@so_no").Value = m_SONo
        cmd.Parameters("@so_line_no").Value = m_SOLineNo
        'Return the call result of sql server stored procedure 
        Try
            ' If execution throws, the method returns with the list already empty and rdr not
            ' opened by this call, so the Close below is not reached.
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        Try
            ' A null warehouse, location, pallet or uom becomes "" through ToString, but a null
            ' qty makes CDbl throw; that ends the loop and empties the list, as for a failed call.
            While rdr.Read
                i = i + 1
                pp = New clsSODetail_MatchingPallet_Info
                pp.SeqNo = i
                pp.Warehouse = rdr("warehouse").ToString
                pp.Location = rdr("location").ToString
                pp.PalletNo = rdr("pallet_no").ToString
                pp.Qty = CDbl(rdr("qty"))
                pp.UOM = rdr("uom").ToString
                pp.Zone = rdr("zone").ToString
                pp.RecNum = DBLong(rdr("rec_num"))
                m_MatchingPalletList.Add(pp)

            End While
        Catch ex As Exception
            ClearList()
        End Try
        ' The reader is closed even when reading stopped early, because the connection cannot run
        ' the next command while a reader is open on it; only SqlException is caught here.
        Try
            rdr.Close()
        Catch ex As SqlException
        End Try
    End Sub
    ''' <summary>
    ''' Clears list of pallets for the so line
    ''' </summary>
    Private Sub ClearList()
        m_MatchingPalletList.Clear()

    End Sub

    ''' <summary>
    ''' Gets pallets in list
    ''' </summary>
    Default Public ReadOnly Property MatchingPalletList(ByVal i As Integer) As clsSODetail_MatchingPallet_Info
        Get
            ' The index is 0-based while SeqNo is 1-based, so item i has SeqNo i + 1; an index
            ' outside 0 to MatchingPalletListCount - 1 makes ArrayList throw
            ' ArgumentOutOfRangeException.
            Return m_MatchingPalletList(i)
        End Get
    End Property

    ''' <summary>
    ''' Get count of pallets for this so line
    ''' </summary>
    Public ReadOnly Property MatchingPalletListCount() As Integer
        Get
            ' Reflects the last lookup only and is 0 after invalid input or a failed execution.
            Return m_MatchingPalletList.Count
        End Get

    End Property


End Class
