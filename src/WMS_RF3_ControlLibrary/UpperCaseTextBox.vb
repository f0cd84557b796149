''' <summary>Text box whose entry is upper case.</summary>
Public Class UpperCaseTextBox
  Inherits CSTextBox

  Public Sub New()
    MyBase.New()
    Me.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
  End Sub

End Class
