''' <summary>
''' Combo box of the WMS RF3 forms. Text2 reads the text without the scanner's escape code while
''' EscCodeEnabled is on; Tag_Validating holds the last value a form validated.
''' </summary>
Public Class CSComboBox
  Inherits System.Windows.Forms.ComboBox

  Private m_EscCodeEnabled As Boolean
  Private m_HelpCaption As String
  Private m_HelpURL As String
  Private m_Tag_Validating As String = ""

  Public Property EscCodeEnabled() As Boolean
    Get
      Return m_EscCodeEnabled
    End Get
    Set(ByVal value As Boolean)
      m_EscCodeEnabled = value
    End Set
  End Property

  Public Property HelpCaption() As String
    Get
      Return m_HelpCaption
    End Get
    Set(ByVal value As String)
      m_HelpCaption = value
    End Set
  End Property

  Public Property HelpURL() As String
    Get
      Return m_HelpURL
    End Get
    Set(ByVal value As String)
      m_HelpURL = value
    End Set
  End Property

  Public Property Tag_Validating() As String
    Get
      Return m_Tag_Validating
    End Get
    Set(ByVal value As String)
      m_Tag_Validating = value
    End Set
  End Property

  ''' <summary>
  ''' The getter strips a known scanner prefix while EscCodeEnabled is on (see EscCodeHelper);
  ''' the setter stores the value as given.
  ''' </summary>
  Public Property Text2(Optional ByVal AlsoDetectCode128 As Boolean = True) As String
    Get
      If m_EscCodeEnabled Then
        Return EscCodeHelper.RemoveEscCode(MyBase.Text, AlsoDetectCode128)
      End If
      Return MyBase.Text
    End Get
    Set(ByVal value As String)
      MyBase.Text = value
    End Set
  End Property

End Class
