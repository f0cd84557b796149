' Looks up a SKU for a client through the rf3_get_sku_info stored procedure and keeps the first
' returned row in private fields behind read-only properties. The lookup runs from the constructor
' when both client and SKU number are given, and on every assignment to SkuNo. Client only stores
' its value, so it must be set first. Each lookup clears the fields before querying, and one
' SqlCommand is reused with parameters built on first use. SKUICCS joins the item number and its
' attributes into one key.
Option Explicit On 

Imports System.Data.SQLClient
Imports System.Data
Imports WMS_RF3_ControlLibrary.Classes

Public Class clsSkuInfo

    Private cmd As New SqlCommand
    Private rdr As SqlDataReader

    ''' <summary>
    ''' True only after every column of a row has been copied. A failed query, an empty result or an
    ''' error part way through leaves it False.
    ''' </summary>
    Private m_RecordExists As Boolean

    Private m_Client As String
    Private m_SkuNo As String
    Private m_ItemNo As String
    Private m_PackUOM As String
    Private m_BaseUOM As String
    ''' <summary>
    ''' Read from convert_qty, and 0 after a lookup that found no row.
    ''' </summary>
    Private m_ConvertQty As Double
    Private m_LowestUOM As String
    Private m_LUOMQty As Double
    Private m_ItemSize As String
    Private m_ItemColor As String
    Private m_ItemClass As String
    Private m_ItemSizeFlag As String
    Private m_ItemColorFlag As String
    Private m_ItemClassFlag As String
    Private m_CountryOrigin As String
    Private m_AttributesValidity As String
    Private m_ItemDescription As String
    Private m_ItemStatus As String
    Private m_BatchNoFlag As String
    Private m_LotNoFlag As String
    Private m_ExpiryDateFlag As String
    Private m_MfgDateFlag As String
    Private m_CountryOriginFlag As String
    Private m_SupplierFlag As String
    Private m_OwnerFlag As String
    Private m_SerialNoFlag As String

    ''' <summary>
    ''' Both parameters are optional. Without both, no lookup runs and the string fields stay
    ''' Nothing instead of the empty strings ClearSkuInfo sets.
    ''' </summary>
    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InSkuNo As String = "")

        m_Client = InClient
        m_SkuNo = InSkuNo

        If m_Client <> "" And m_SkuNo <> "" Then
            GetSkuInfo()
        End If

    End Sub

    ''' <summary>
    ''' Blanks every looked-up field and RecordExists, but leaves Client and SkuNo, which GetSkuInfo
    ''' needs right after calling this.
    ''' </summary>
    Private Sub ClearSkuInfo()

        m_ItemNo = ""
        m_PackUOM = ""
        m_BaseUOM = ""
        m_ConvertQty = 0
        m_LowestUOM = ""
        m_LUOMQty = 0
        m_ItemSize = ""
        m_ItemColor = ""
        m_ItemClass = ""
        m_CountryOrigin = ""
        m_ItemDescription = ""
        m_ItemStatus = ""
        m_ItemSizeFlag = ""
        m_ItemColorFlag = ""
        m_ItemClassFlag = ""
        m_AttributesValidity = ""
        m_BatchNoFlag = ""
        m_LotNoFlag = ""
        m_ExpiryDateFlag = ""
        m_MfgDateFlag = ""
        m_CountryOriginFlag = ""
        m_SupplierFlag = ""
        m_OwnerFlag = ""
        m_SerialNoFlag = ""

        m_RecordExists = False

    End Sub

    Private Sub InitCommandText()

        If cmd.CommandText = "" Then
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_get_sku_info"
            cmd.Parameters.Add(New SqlParameter("@client", ""))
            cmd.Parameters.Add(New SqlParameter("@sku_no", ""))
        End If

    End Sub

    ''' <summary>
    ''' Runs one lookup. It clears the fields and returns early when client or SKU number is blank;
    ''' otherwise it executes the procedure and copies the first row.
    ''' </summary>
    Private Sub GetSkuInfo()

        'Reset all local variables
        ClearSkuInfo()

        'Return blank variables if supplied client code or SKU number is blank
        If m_Client = "" Or m_SkuNo = "" Then
            'If client code or SKU number are not supplied, then don't perform warehouse level queries
        Else
            modSQL2K.TestConnection(cmd)
            InitCommandText()

            'Query the SKU and return the stored variables
            cmd.Parameters("@client").Value = m_Client
            cmd.Parameters("@sku_no").Value = m_SkuNo

            Try
                rdr = cmd.ExecuteReader
            Catch ex As Exception
                ' When the query cannot run, the fields stay cleared and RecordExists stays False.
                Exit Sub
            End Try

            ' A read error here is swallowed without clearing again, so columns copied before the
            ' error keep their values.
            Try
                ' Only the first row is read, because Exit While leaves after one pass. An empty
                ' result leaves the cleared values.
                While rdr.Read()
                    m_ItemNo = rdr("item_no").ToString
                    m_PackUOM = rdr("pack_uom").ToString
                    m_BaseUOM = rdr("base_uom").ToString
                    m_ConvertQty = DBDouble(rdr("convert_qty"))
                    m_LowestUOM = rdr("lowest_uom").ToString
                    m_LUOMQty = DBDouble(rdr("luom_qty"))
                    m_ItemSize = rdr("item_size").ToString
                    m_ItemColor = rdr("item_color").ToString
                    m_ItemClass = rdr("item_class").ToString
                    m_CountryOrigin = rdr("country_origin").ToString
                    m_ItemDescription = rdr("item_description").ToString
                    m_ItemStatus = rdr("item_status").ToString
                    m_ItemSizeFlag = rdr("item_size_flag").ToString
                    m_ItemColorFlag = rdr("item_color_flag").ToString
                    m_ItemClassFlag = rdr("item_class_flag").ToString
                    m_CountryOriginFlag = rdr("country_origin_flag").ToString
                    m_AttributesValidity = rdr("attributes_validity").ToString
                    m_BatchNoFlag = rdr("batch_no_flag").ToString
                    m_LotNoFlag = rdr("lot_no_flag").ToString
                    m_ExpiryDateFlag = rdr("expiry_date_flag").ToString
                    m_MfgDateFlag = rdr("mfg_date_flag").ToString
                    m_SupplierFlag = rdr("supplier_flag").ToString
                    m_OwnerFlag = rdr("owner_flag").ToString
                    m_SerialNoFlag = rdr("serial_no_flag").ToString
                    ' Set after every column has been read, so an error on any column leaves this
                    ' False even though earlier fields were filled.
                    m_RecordExists = True
                    Exit While
                End While
            Catch ex As Exception
            End Try

            Try
                ' Only a SqlException from Close is swallowed here.
                rdr.Close()
            Catch ex As SqlException
            End Try

        End If

    End Sub

    Public Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal Value As String)
            ' Stores the value without querying, so set it before SkuNo.
            m_Client = Value
        End Set
    End Property

    Public Property SkuNo() As String
        Get
            Return m_SkuNo
        End Get
        Set(ByVal Value As String)
            m_SkuNo = Value
            ' Each assignment re-queries, and an empty value only clears the fields.
            GetSkuInfo()
        End Set
    End Property

    Public ReadOnly Property ItemNo() As String
        Get
            Return m_ItemNo
        End Get
    End Property

    Public ReadOnly Property PackUOM() As String
        Get
            Return m_PackUOM
        End Get
    End Property

    Public ReadOnly Property BaseUOM() As String
        Get
            Return m_BaseUOM
        End Get
    End Property

    Public ReadOnly Property LowestUOM() As String
        Get
            Return m_LowestUOM
        End Get
    End Property

    Public ReadOnly Property ConvertQty() As Double
        Get
            Return m_ConvertQty
        End Get
    End Property

    Public ReadOnly Property LUOMQty() As Double
        Get
            Return m_LUOMQty
        End Get
    End Property

    Public ReadOnly Property ItemSize() As String
        Get
            Return m_ItemSize
        End Get
    End Property

    Public ReadOnly Property ItemSizeFlag() As String
        Get
            Return m_ItemSizeFlag
        End Get
    End Property

    Public ReadOnly Property ItemColor() As String
        Get
            Return m_ItemColor
        End Get
    End Property

    Public ReadOnly Property ItemColorFlag() As String
        Get
            Return m_ItemColorFlag
        End Get
    End Property

    Public ReadOnly Property ItemClass() As String
        Get
            Return m_ItemClass
        End Get
    End Property

    Public ReadOnly Property ItemClassFlag() As String
        Get
            Return m_ItemClassFlag
        End Get
    End Property

    Public ReadOnly Property AttributesValidity() As String
        Get
            Return m_AttributesValidity
        End Get
    End Property

    Public ReadOnly Property BatchNoFlag() As String
        Get
            Return m_BatchNoFlag
        End Get
    End Property

    Public ReadOnly Property LotNoFlag() As String
        Get
            Return m_LotNoFlag
        End Get
    End Property

    Public ReadOnly Property ExpiryDateFlag() As String
        Get
            Return m_ExpiryDateFlag
        End Get
    End Property

    Public ReadOnly Property MfgDateFlag() As String
        Get
            Return m_MfgDateFlag
        End Get
    End Property

    Public ReadOnly Property CountryOriginFlag() As String
        Get
            Return m_CountryOriginFlag
        End Get
    End Property

    Public ReadOnly Property SupplierFlag() As String
        Get
            Return m_SupplierFlag
        End Get
    End Property

    Public ReadOnly Property OwnerFlag() As String
        Get
            Return m_OwnerFlag
        End Get
    End Property

    Public ReadOnly Property ItemDescription() As String
        Get
            Return m_ItemDescription
        End Get
    End Property

    Public ReadOnly Property SerialNoFlag() As String
        Get
            Return m_SerialNoFlag
        End Get
    End Property

    Public ReadOnly Property ItemStatus() As String
        Get
            Return m_ItemStatus
        End Get
    End Property

    Public ReadOnly Property RecordExists() As Boolean
        Get
            Return m_RecordExists
        End Get
    End Property

    Public ReadOnly Property CountryOrigin() As String
        Get
            Return m_CountryOrigin
        End Get
    End Property

    Public ReadOnly Property SKUICCS() As String
        Get
            ' Joins item number, class, color, size and country of origin with "~", keeping empty
            ' parts. Example: ItemNo "A1", class "B", color "", size "M", origin "CN" give
            ' "A1~B~~M~CN". After a lookup that found nothing, the result is "~~~~".
            Return m_ItemNo & "~" & m_ItemClass & "~" & m_ItemColor & "~" & m_ItemSize & "~" & m_CountryOrigin
        End Get
    End Property
End Class
