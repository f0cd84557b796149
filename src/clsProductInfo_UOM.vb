' Holds one unit of measure with its sequence, type, a child unit with its quantity, an LUOMQty,
' and item dimensions, weight and volume. The values are plain stored fields with no links between
' them. ItemVolume is not derived from ItemHeight, ItemWidth and ItemDepth. ChildUOM is only text,
' not a reference to another instance, so any lookup through it is left to the caller.
Option Strict On
Option Explicit On
Option Compare Binary

Public Class clsProductInfo_UOM

    Dim m_UOM As String
    Public Property UOM() As String
        Get
            Return m_UOM
        End Get
        Set(ByVal Value As String)
            m_UOM = Value
        End Set
    End Property

    ''' <summary>
    ''' An Integer that reads 0 until set; nothing here keeps sequence numbers unique or ordered
    ''' across instances.
    ''' </summary>
    Dim m_UOMSequence As Integer
    Public Property UOMSequence() As Integer
        Get
            Return m_UOMSequence
        End Get
        Set(ByVal Value As Integer)
            m_UOMSequence = Value
        End Set
    End Property

    Dim m_UOMType As String
    Public Property UOMType() As String
        Get
            Return m_UOMType
        End Get
        Set(ByVal Value As String)
            m_UOMType = Value
        End Set
    End Property

    Dim m_ChildUOM As String
    Public Property ChildUOM() As String
        Get
            Return m_ChildUOM
        End Get
        Set(ByVal Value As String)
            m_ChildUOM = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from LUOMQty with no relation enforced between the two; both default to 0.
    ''' </summary>
    Dim m_ChildUOMQty As Double
    Public Property ChildUOMQty() As Double
        Get
            Return m_ChildUOMQty
        End Get
        Set(ByVal Value As Double)
            m_ChildUOMQty = Value
        End Set
    End Property

    Dim m_LUOMQty As Double
    Public Property LUOMQty() As Double
        Get
            Return m_LUOMQty
        End Get
        Set(ByVal Value As Double)
            m_LUOMQty = Value
        End Set
    End Property

    ''' <summary>
    ''' The dimension, weight and volume Doubles all start at 0 and carry no unit, so whatever scale
    ''' a caller writes is returned unchanged.
    ''' </summary>
    Dim m_ItemHeight As Double
    Public Property ItemHeight() As Double
        Get
            Return m_ItemHeight
        End Get
        Set(ByVal Value As Double)
            m_ItemHeight = Value
        End Set
    End Property

    Dim m_ItemWidth As Double
    Public Property ItemWidth() As Double
        Get
            Return m_ItemWidth
        End Get
        Set(ByVal Value As Double)
            m_ItemWidth = Value
        End Set
    End Property

    Dim m_ItemDepth As Double
    Public Property ItemDepth() As Double
        Get
            Return m_ItemDepth
        End Get
        Set(ByVal Value As Double)
            m_ItemDepth = Value
        End Set
    End Property


    Dim m_ItemWeight As Double
    Public Property ItemWeight() As Double
        Get
            Return m_ItemWeight
        End Get
        Set(ByVal Value As Double)
            m_ItemWeight = Value
        End Set
    End Property

    Dim m_ItemVolume As Double
    Public Property ItemVolume() As Double
        Get
            Return m_ItemVolume
        End Get
        Set(ByVal Value As Double)
            m_ItemVolume = Value
        End Set
    End Property

End Class
