''' <summary>Button of the WMS RF3 forms; carries the help caption and address of the control.</summary>
Public Class CSButton
  Inherits System.Windows.Forms.Button

  Private m_HelpCaption As String
  Private m_HelpURL As String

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

End Class
