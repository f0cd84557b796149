''' <summary>
''' A TextBox that can drop a leading three-character scanner prefix from its text and holds client,
''' data-identifier, help and validation settings for the form using it. SetClient stores the client
''' and data identifier. SetDataIdentifierType then accepts a type only for that same client. Text2
''' reads the base Text and strips the prefix only when EscCodeEnabled is on.
''' </summary>
Public Class WMSTextbox
    Inherits System.Windows.Forms.TextBox


    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Three-character prefixes, each ending in ^; Text2 looks for the text's first three
    ''' characters anywhere in one of these strings, and the second string also covers ]C1.
    ''' </summary>
    Const ESCAPE_CODES_SEQUENCES As String = "]A0^]E0^]I0^]C0^"
    Const ESCAPE_CODES_WITH_CODE128 As String = "]A0^]E0^]I0^]C0^]C1^"

    Private m_Client As String
    Private m_DataIdentifier As clsDataIdentifier

    Private m_DIType As clsDataIdentifier.DI_TYPES

    Private m_EscCodeEnabled As Boolean


    ''' <summary>
    ''' Must run before SetDataIdentifierType, which compares its client argument against the client
    ''' stored here.
    ''' </summary>
    Public Sub SetClient(ByRef InClientInfo As clsClientInfo)
        m_Client = InClientInfo.Client
        m_DataIdentifier = InClientInfo.DataIdentifier

    End Sub

    Public ReadOnly Property Client() As String
        Get
            Return m_Client
        End Get
    End Property

    Public ReadOnly Property DataIdentifier() As clsDataIdentifier
        Get
            Return m_DataIdentifier
        End Get
    End Property

    Public Function SetDataIdentifierType(ByVal InClient As String, ByVal InDIType As clsDataIdentifier.DI_TYPES) As Boolean

        ' VB string comparison treats Nothing as empty, so before SetClient runs, an empty client
        ' name matches.
        If InClient <> m_Client Then
            Return False
        Else
            m_DIType = InDIType
            Return True
        End If

    End Function

    Public Property EscCodeEnabled() As Boolean
        Get
            Return m_EscCodeEnabled
        End Get
        Set(ByVal Value As Boolean)
            m_EscCodeEnabled = Value
        End Set
    End Property

    Private m_HelpURL As String
    Public Property HelpURL() As String
        Get
            Return m_HelpURL
        End Get
        Set(ByVal value As String)
            m_HelpURL = value
        End Set
    End Property
    Private m_HelpCaption As String
    Public Property HelpCaption() As String
        Get
            Return m_HelpCaption
        End Get
        Set(ByVal value As String)
            m_HelpCaption = value
        End Set
    End Property

    Private m_Tag_Validating As String = ""
    Public Property Tag_Validating() As String
        Get
            Return m_Tag_Validating
        End Get
        Set(ByVal value As String)
            m_Tag_Validating = value
        End Set
    End Property

    ''' <summary>
    ''' Example: with EscCodeEnabled on, "]C1ABC" reads back as "ABC", but as the full text when
    ''' AlsoDetectCode128 is False, since ]C1 appears only in the longer list.
    ''' </summary>
    Public Property Text2(Optional ByVal AlsoDetectCode128 As Boolean = True) As String
        Get
            If EscCodeEnabled Then
                If MyBase.Text.Length >= 3 Then
                    Dim StartOfString As String = MyBase.Text.Substring(0, 3)

                    Dim EscCodePosition As Integer
                    If AlsoDetectCode128 Then
                        EscCodePosition = ESCAPE_CODES_WITH_CODE128.IndexOf(StartOfString)
                    Else
                        EscCodePosition = ESCAPE_CODES_SEQUENCES.IndexOf(StartOfString)
                    End If
                    If EscCodePosition >= 0 Then Return MyBase.Text.Substring(3)
                End If
            End If
            ' Reached when escape codes are off, the text is shorter than three characters, or no
            ' prefix matched.
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            ' Assigned unchanged, so no prefix is added or removed on write.
            MyBase.Text = value
        End Set
    End Property


End Class
