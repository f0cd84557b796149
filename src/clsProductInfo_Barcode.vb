' Holds the text attributes and one Double quantity of a product barcode record, with no logic
' beyond storing and returning values. Each property reads or writes its own backing field, and
' nothing checks, trims or links the values, so callers must fill every field they later rely on.
Option Strict On
Option Explicit On
Option Compare Binary


Public Class clsProductInfo_Barcode

    ''' <summary>
    ''' The backing fields for the first four properties are declared at the end of the class; until
    ''' set, each String property returns Nothing rather than an empty string.
    ''' </summary>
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
    Public Property CountryOrigin() As String
        Get
            Return m_CountryOrigin
        End Get
        Set(ByVal Value As String)
            m_CountryOrigin = Value
        End Set
    End Property

    Dim m_BarcodeNo As String
    Public Property BarcodeNo() As String
        Get
            Return m_BarcodeNo
        End Get
        Set(ByVal Value As String)
            m_BarcodeNo = Value
        End Set
    End Property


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
    ''' A Double, so it reads 0 until assigned, and nothing stops a negative or fractional value.
    ''' </summary>
    Dim m_LUOMQty As Double
    Public Property LUOMQty() As Double
        Get
            Return m_LUOMQty
        End Get
        Set(ByVal Value As Double)
            m_LUOMQty = Value
        End Set
    End Property

    Private m_ItemSize As String
    Private m_ItemColor As String
    Private m_ItemClass As String
    Private m_CountryOrigin As String

End Class
