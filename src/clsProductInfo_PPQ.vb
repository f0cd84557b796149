' Holds a PPQ code and packing text plus a quantity and pack measurements, all as plain stored
' values. Nothing is computed here: PackVolume is stored apart from PackHeight, PackWidth and
' PackDepth, so a caller that changes a dimension must also set the volume if the two should
' match.
Option Strict On
Option Explicit On
Option Compare Binary

Public Class clsProductInfo_PPQ

    ''' <summary>
    ''' String fields start as Nothing, so PPQCode and PPQPacking return Nothing, not an empty
    ''' string, until assigned.
    ''' </summary>
    Dim m_PPQCode As String
    Public Property PPQCode() As String
        Get
            Return m_PPQCode
        End Get
        Set(ByVal Value As String)
            m_PPQCode = Value
        End Set
    End Property


    Dim m_PPQPacking As String
    Public Property PPQPacking() As String
        Get
            Return m_PPQPacking
        End Get
        Set(ByVal Value As String)
            m_PPQPacking = Value
        End Set
    End Property

    ''' <summary>
    ''' Every Double in this class defaults to 0 and accepts any value, including negatives, with no
    ''' unit or range check.
    ''' </summary>
    Dim m_PPQQty As Double
    Public Property PPQQty() As Double
        Get
            Return m_PPQQty
        End Get
        Set(ByVal Value As Double)
            m_PPQQty = Value
        End Set
    End Property

    Dim m_PackHeight As Double
    Public Property PackHeight() As Double
        Get
            Return m_PackHeight
        End Get
        Set(ByVal Value As Double)
            m_PackHeight = Value
        End Set
    End Property

    Dim m_PackWidth As Double
    Public Property PackWidth() As Double
        Get
            Return m_PackWidth
        End Get
        Set(ByVal Value As Double)
            m_PackWidth = Value
        End Set
    End Property

    Dim m_PackDepth As Double
    Public Property PackDepth() As Double
        Get
            Return m_PackDepth
        End Get
        Set(ByVal Value As Double)
            m_PackDepth = Value
        End Set
    End Property

    Dim m_PackWeight As Double
    Public Property PackWeight() As Double
        Get
            Return m_PackWeight
        End Get
        Set(ByVal Value As Double)
            m_PackWeight = Value
        End Set
    End Property

    Dim m_PackVolume As Double
    Public Property PackVolume() As Double
        Get
            Return m_PackVolume
        End Get
        Set(ByVal Value As Double)
            m_PackVolume = Value
        End Set
    End Property

End Class
