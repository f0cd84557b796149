''' <summary>Text box for a number with decimals; the same entry rules as NumericTextBox.</summary>
Public Class DecimalTextBox
  Inherits NumericTextBox

End Class
