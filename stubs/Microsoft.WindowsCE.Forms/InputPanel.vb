' Stand-in for Microsoft.WindowsCE.Forms.InputPanel, the soft keyboard (SIP) of a Windows CE
' device. There is no soft keyboard here: Enabled only keeps the value a form gives it and tells
' EnabledChanged.
Namespace Microsoft.WindowsCE.Forms

  Public Class InputPanel
    Inherits System.ComponentModel.Component

    Private m_Enabled As Boolean = False

    Public Event EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New()
      MyBase.New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
      MyBase.New()
      If container IsNot Nothing Then container.Add(Me)
    End Sub

    Public Property Enabled() As Boolean
      Get
        Return m_Enabled
      End Get
      Set(ByVal value As Boolean)
        If value <> m_Enabled Then
          m_Enabled = value
          RaiseEvent EnabledChanged(Me, System.EventArgs.Empty)
        End If
      End Set
    End Property

  End Class

End Namespace
