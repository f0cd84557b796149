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

  ''' <summary>
  ''' Mono lays a button's caption out 4 pixels inside each edge and draws no line that does not fit
  ''' there in full, so a button 20-22 pixels high shows none; such a caption is drawn over the whole face.
  ''' </summary>
  Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
    MyBase.OnPaint(e)
    If ClientSize.Height - 8 >= TextRenderer.MeasureText(Text, Font).Height Then Exit Sub
    Dim Flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine
    If Enabled Then
      TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, Flags)
    Else
      ControlPaint.DrawStringDisabled(e.Graphics, Text, Font, BackColor, ClientRectangle, Flags)
    End If
  End Sub

End Class
