Imports System.Globalization

''' <summary>
''' Text box for a number. Keys other than digits, the decimal separator, a leading minus
''' (AllowNegative) and a space (AllowSpace) are refused while no scanner escape code is expected.
''' An empty box is a valid number of value 0. On leaving the box an invalid number is reported
''' (ShowInvalidNumericErrorMessage) and cleared (ClearIfInvalid).
''' </summary>
Public Class NumericTextBox
  Inherits CSTextBox

  Private m_AllowNegative As Boolean
  Private m_AllowSpace As Boolean
  Private m_ClearIfInvalid As Boolean
  Private m_ShowInvalidNumericErrorMessage As Boolean
  Private m_ShowInvalidNumbersInRed As Boolean
  Private m_ShowNegativeNumbersInRed As Boolean
  Private m_NormalForeColor As Color = Color.Empty

  Public Property AllowNegative() As Boolean
    Get
      Return m_AllowNegative
    End Get
    Set(ByVal value As Boolean)
      m_AllowNegative = value
    End Set
  End Property

  Public Property AllowSpace() As Boolean
    Get
      Return m_AllowSpace
    End Get
    Set(ByVal value As Boolean)
      m_AllowSpace = value
    End Set
  End Property

  Public Property ClearIfInvalid() As Boolean
    Get
      Return m_ClearIfInvalid
    End Get
    Set(ByVal value As Boolean)
      m_ClearIfInvalid = value
    End Set
  End Property

  Public Property ShowInvalidNumericErrorMessage() As Boolean
    Get
      Return m_ShowInvalidNumericErrorMessage
    End Get
    Set(ByVal value As Boolean)
      m_ShowInvalidNumericErrorMessage = value
    End Set
  End Property

  Public Property ShowInvalidNumbersInRed() As Boolean
    Get
      Return m_ShowInvalidNumbersInRed
    End Get
    Set(ByVal value As Boolean)
      m_ShowInvalidNumbersInRed = value
      ShowValueColour()
    End Set
  End Property

  Public Property ShowNegativeNumbersInRead() As Boolean
    Get
      Return m_ShowNegativeNumbersInRed
    End Get
    Set(ByVal value As Boolean)
      m_ShowNegativeNumbersInRed = value
      ShowValueColour()
    End Set
  End Property

  ''' <summary>True when the text (escape code removed) is empty or a number the box allows.</summary>
  Public ReadOnly Property IsValidNumeric() As Boolean
    Get
      Dim dValue As Decimal
      Return TryGetValue(dValue)
    End Get
  End Property

  ''' <summary>The number in the box; 0 when it is empty or not a valid number.</summary>
  Public ReadOnly Property DecimalValue() As Decimal
    Get
      Dim dValue As Decimal
      If TryGetValue(dValue) Then Return dValue
      Return 0
    End Get
  End Property

  Private Function TryGetValue(ByRef OutValue As Decimal) As Boolean
    Dim sText As String = Me.Text2
    OutValue = 0
    If m_AllowSpace Then sText = sText.Replace(" ", "")
    If sText = "" Then Return True
    If Not Decimal.TryParse(sText, NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, OutValue) Then
      Return False
    End If
    If OutValue < 0 AndAlso Not m_AllowNegative Then Return False
    Return True
  End Function

  Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
    If Not Me.EscCodeEnabled AndAlso Not Me.ReadOnly AndAlso Not Char.IsControl(e.KeyChar) Then
      Dim sDecimalSeparator As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
      If Char.IsDigit(e.KeyChar) Then
        ' a digit is always taken
      ElseIf e.KeyChar.ToString = sDecimalSeparator Then
        ' a second decimal separator is refused
        If Me.Text.Replace(Me.SelectedText, "").Contains(sDecimalSeparator) Then e.Handled = True
      ElseIf e.KeyChar = "-"c Then
        ' a minus only where negative numbers are allowed, and only in front
        If Not m_AllowNegative OrElse Me.SelectionStart <> 0 Then e.Handled = True
      ElseIf e.KeyChar = " "c Then
        If Not m_AllowSpace Then e.Handled = True
      Else
        e.Handled = True
      End If
    End If
    MyBase.OnKeyPress(e)
  End Sub

  Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
    ShowValueColour()
    MyBase.OnTextChanged(e)
  End Sub

  Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
    If Not IsValidNumeric Then
      If m_ShowInvalidNumericErrorMessage Then
        MessageBox.Show("""" & Me.Text & """ is not a valid number!", "Numeric Entry", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
      End If
      If m_ClearIfInvalid Then Me.Text = ""
    End If
    MyBase.OnValidating(e)
  End Sub

  ' Red text for an invalid or a negative number, as the two ShowXxxInRed settings ask.
  Private Sub ShowValueColour()
    Dim dValue As Decimal
    Dim bRed As Boolean = False
    If TryGetValue(dValue) Then
      bRed = m_ShowNegativeNumbersInRed AndAlso dValue < 0
    Else
      bRed = m_ShowInvalidNumbersInRed
    End If
    If bRed Then
      If m_NormalForeColor = Color.Empty Then
        m_NormalForeColor = Me.ForeColor
        Me.ForeColor = Color.Red
      End If
    ElseIf m_NormalForeColor <> Color.Empty Then
      Me.ForeColor = m_NormalForeColor
      m_NormalForeColor = Color.Empty
    End If
  End Sub

End Class
