''' <summary>
''' Holds the quantities and attributes of one item as plain read/write properties with no logic, so
''' each value is whatever the filling code assigns. It keeps three separate quantity figures next
''' to the lot, batch, dimension and user-defined attributes that also appear on clsPODetailLine and
''' clsPickLine. Nothing here validates the values or relates them to one another. A new instance
''' has Nothing strings, zero numbers and Date's default until each value is set.
''' </summary>
Public Class clsPalletInfo_ItemQty

    Private m_Client As String
    Private m_ItemNo As String
    Private m_ItemDescription As String
    ''' <summary>
    ''' RecNum is a Long, as in clsPickLine, so values copied between the two keep their full range.
    ''' </summary>
    Private m_RecNum As Long
    Private m_UOM As String
    ''' <summary>
    ''' QtyAvail, QtyBooked and QtyRcvd are independent fields; no property derives one from
    ''' another, so any total or balance has to be computed by the caller.
    ''' </summary>
    Private m_QtyAvail As Double
    Private m_QtyBooked As Double
    Private m_QtyRcvd As Double
    Private m_Grade As String
    Private m_LotNo As String
    Private m_BatchNo As String
    ''' <summary>
    ''' CustomLotNo is kept as its own field next to LotNo and BatchNo; nothing here fills one from
    ''' another.
    ''' </summary>
    Private m_CustomLotNo As String
    Private m_ItemSize As String
    Private m_ItemClass As String
    Private m_ItemColor As String
    ''' <summary>
    ''' Unlike clsPickLine.Clear, nothing here resets dates to 1/1/1900, so an unset ExpiryDate or
    ''' MfgDate reads as Date's minimum value.
    ''' </summary>
    Private m_ExpiryDate As Date
    Private m_MfgDate As Date
    ''' <summary>
    ''' CatchWeight is a separate Double from ItemWeight, and neither is computed from the other.
    ''' </summary>
    Private m_CatchWeight As Double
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
    Private m_CartonNo As String
    ''' <summary>
    ''' SerCtnSkuItmType is a free string with no check on its content.
    ''' </summary>
    Private m_SerCtnSkuItmType As String

    ''' <summary>
    ''' The client is stored on each item here, unlike clsPODetailLine, which has no client field
    ''' and relies on its owning clsPO.
    ''' </summary>
    Public Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal Value As String)
            m_Client = Value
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
    Public Property RecNum() As Long
        Get
            Return m_RecNum
        End Get
        Set(ByVal Value As Long)
            m_RecNum = Value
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
    Public Property QtyAvail() As Double
        Get
            Return m_QtyAvail
        End Get
        Set(ByVal Value As Double)
            m_QtyAvail = Value
        End Set
    End Property
    Public Property QtyBooked() As Double
        Get
            Return m_QtyBooked
        End Get
        Set(ByVal Value As Double)
            m_QtyBooked = Value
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
    Public Property CustomLotNo() As String
        Get
            Return m_CustomLotNo
        End Get
        Set(ByVal Value As String)
            m_CustomLotNo = Value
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
    Public Property CatchWeight() As Double
        Get
            Return m_CatchWeight
        End Get
        Set(ByVal Value As Double)
            m_CatchWeight = Value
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
    ''' <summary>
    ''' CartonNo is a plain string with no link to RecNum or to any other field.
    ''' </summary>
    Public Property CartonNo() As String
        Get
            Return m_CartonNo
        End Get
        Set(ByVal Value As String)
            m_CartonNo = Value
        End Set
    End Property
    Public Property SerCtnSkuItmType() As String
        Get
            Return m_SerCtnSkuItmType
        End Get
        Set(ByVal Value As String)
            m_SerCtnSkuItmType = Value
        End Set
    End Property

End Class
