''' <summary>
''' List view whose rows sort by a column when its header is clicked; a second click on the same
''' column reverses the order. Columns of numbers sort by value, others by text.
''' </summary>
Public Class SortableListview
  Inherits System.Windows.Forms.ListView

  Private m_SortColumn As Integer = -1
  Private m_SortOrder As SortOrder = SortOrder.None

  Protected Overrides Sub OnColumnClick(ByVal e As System.Windows.Forms.ColumnClickEventArgs)
    If e.Column = m_SortColumn AndAlso m_SortOrder = SortOrder.Ascending Then
      m_SortOrder = SortOrder.Descending
    Else
      m_SortOrder = SortOrder.Ascending
    End If
    m_SortColumn = e.Column
    Me.ListViewItemSorter = New ColumnComparer(m_SortColumn, m_SortOrder)
    Me.Sort()
    MyBase.OnColumnClick(e)
  End Sub

  Private Class ColumnComparer
    Implements IComparer

    Private m_Column As Integer
    Private m_Order As SortOrder

    Public Sub New(ByVal InColumn As Integer, ByVal InOrder As SortOrder)
      m_Column = InColumn
      m_Order = InOrder
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
      Dim sX As String = CellText(CType(x, ListViewItem))
      Dim sY As String = CellText(CType(y, ListViewItem))
      Dim dX As Double
      Dim dY As Double
      Dim iResult As Integer
      If Double.TryParse(sX, dX) AndAlso Double.TryParse(sY, dY) Then
        iResult = dX.CompareTo(dY)
      Else
        iResult = String.Compare(sX, sY, StringComparison.CurrentCultureIgnoreCase)
      End If
      If m_Order = SortOrder.Descending Then iResult = -iResult
      Return iResult
    End Function

    Private Function CellText(ByVal InItem As ListViewItem) As String
      If m_Column < InItem.SubItems.Count Then Return InItem.SubItems(m_Column).Text
      Return ""
    End Function
  End Class

End Class
