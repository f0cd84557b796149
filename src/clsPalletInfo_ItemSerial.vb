''' <summary>
''' Pairs an item number with one serial number as two plain read/write strings, with no validation
''' or other logic.
''' </summary>
Public Class clsPalletInfo_ItemSerial

    Private m_ItemNo As String
    Private m_SerialNo As String

    Public Property ItemNo() As String
        Get
            Return m_ItemNo
        End Get
        Set(ByVal Value As String)
            m_ItemNo = Value
        End Set
    End Property
    Public Property SerialNo() As String
        Get
            Return m_SerialNo
        End Get
        Set(ByVal Value As String)
            m_SerialNo = Value
        End Set
    End Property

End Class
