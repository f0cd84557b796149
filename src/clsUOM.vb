Imports System.Data.SqlClient

''' <summary>
''' The units of measure of the site with the number of decimals each is shown with
''' (rf3_get_uom_list). A unit not in the list shows up to four decimals.
''' </summary>
Public Class clsUOM

  Private Shared m_Decimals As New Dictionary(Of String, Integer)

  Public Shared Sub Refresh()
    Dim cmd As New SqlCommand
    Dim rdr As SqlDataReader = Nothing

    m_Decimals.Clear()
    TestConnection(cmd)
    cmd.CommandType = CommandType.StoredProcedure
    cmd.CommandText = "rf3_get_uom_list"
    ShowWaitCursor()
    Try
      rdr = cmd.ExecuteReader()
      While rdr.Read()
        m_Decimals(rdr("uom").ToString) = CInt2(rdr("no_of_decimals"))
      End While
    Catch ex As Exception
    End Try
    If rdr IsNot Nothing Then rdr.Close()
    HideWaitCursor()
  End Sub

  ''' <summary>
  ''' The quantity as text with the decimals of its unit.
  ''' </summary>
  Public Shared Function FormatQty(ByVal InUOM As String, ByVal InQty As Double) As String
    Dim Decimals As Integer
    If InUOM IsNot Nothing AndAlso m_Decimals.TryGetValue(InUOM, Decimals) Then
      If Decimals <= 0 Then Return InQty.ToString("0")
      Return InQty.ToString("0." & New String("0"c, Decimals))
    End If
    Return InQty.ToString("0.####")
  End Function

End Class
