''' <summary>
''' Holds one grade record: its code, a description and a bonded flag. Each is a plain get/set
''' property with no checks, so values such as Nothing are stored as given.
''' </summary>
Public Class clsGrade

    Private m_Grade As String
    Private m_Description As String
    Private m_BondedFlag As Boolean

    Public Property Grade() As String
        Get
            Return m_Grade
        End Get
        Set(ByVal Value As String)
            m_Grade = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property

    Public Property BondedFlag() As Boolean
        Get
            Return m_BondedFlag
        End Get
        Set(ByVal Value As Boolean)
            m_BondedFlag = Value
        End Set
    End Property

End Class
