''' <summary>Text box of several lines.</summary>
Public Class MultiLineTextBox
  Inherits CSTextBox

  Public Sub New()
    MyBase.New()
    Me.Multiline = True
  End Sub

End Class
