''' <summary>Combo box whose entry is upper case.</summary>
Public Class UpperCaseComboBox
  Inherits CSComboBox

  Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
    e.KeyChar = Char.ToUpper(e.KeyChar)
    MyBase.OnKeyPress(e)
  End Sub

End Class
