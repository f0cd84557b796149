''' <summary>Text box whose entry is upper case.</summary>
Public Class UpperCaseTextBox
  Inherits CSTextBox

  Public Sub New()
    MyBase.New()
    Me.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
  End Sub

  Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
    ' Text set by code is upper-cased as well as typed text.
    Dim sUpper As String = MyBase.Text.ToUpper
    If sUpper <> MyBase.Text Then
      Dim iStart As Integer = Me.SelectionStart
      MyBase.Text = sUpper
      Me.SelectionStart = iStart
      Exit Sub
    End If
    MyBase.OnTextChanged(e)
  End Sub

End Class
