Imports System.Data.SqlClient

''' <summary>
''' All stock grades of the site (rf3_get_grade_list), by grade code.
''' </summary>
Public Class clsGradeList

  ''' <summary>
  ''' Shared, so one dictionary serves the whole application and each GetGradeList call replaces its
  ''' contents.
  ''' </summary>
  Private Shared m_GradeList As New Dictionary(Of String, clsGrade)

  Public Shared ReadOnly Property GradeList() As Dictionary(Of String, clsGrade)
    Get
      Return m_GradeList
    End Get
  End Property

  Public Shared Sub GetGradeList()
    Dim cmd As New SqlCommand
    Dim rdr As SqlDataReader = Nothing

    m_GradeList.Clear()
    TestConnection(cmd)
    cmd.CommandType = CommandType.StoredProcedure
    cmd.CommandText = "rf3_get_grade_list"
    ShowWaitCursor()
    Try
      rdr = cmd.ExecuteReader()
      While rdr.Read()
        Dim oGrade As New clsGrade
        oGrade.Grade = rdr("grade").ToString
        oGrade.Description = rdr("description").ToString
        oGrade.BondedFlag = (rdr("bonded_flag").ToString = "Y")
        ' A grade code seen again keeps its first row.
        If Not m_GradeList.ContainsKey(oGrade.Grade) Then m_GradeList.Add(oGrade.Grade, oGrade)
      End While
    Catch ex As Exception
    End Try
    ' rdr is still Nothing when ExecuteReader threw. Any error is swallowed, so the list holds
    ' whatever rows were read and the wait cursor is always hidden.
    If rdr IsNot Nothing Then rdr.Close()
    HideWaitCursor()
  End Sub

End Class
