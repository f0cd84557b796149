''' <summary>Combo box whose entry is upper case.</summary>
Public Class UpperCaseComboBox
  Inherits CSComboBox

  Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
    e.KeyChar = Char.ToUpper(e.KeyChar)
    MyBase.OnKeyPress(e)
  End Sub

  Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
    ' Text set by code is upper-cased as well as typed text; a list-only box keeps its items.
    If Me.DropDownStyle <> ComboBoxStyle.DropDownList Then
      Dim sUpper As String = MyBase.Text.ToUpper
      If sUpper <> MyBase.Text Then
        Dim iStart As Integer = Me.SelectionStart
        MyBase.Text = sUpper
        Me.SelectionStart = iStart
        Exit Sub
      End If
    End If
    MyBase.OnTextChanged(e)
  End Sub

End Class
