Imports System.Data.SqlClient

''' <summary>
''' The site's settings from the server (rf3_get_site_info, one row). The licence check stays
''' required unless the server's row says "N".
''' </summary>
Public Class clsSiteInfo

  Private m_Company As String = ""
  ''' <summary>
  ''' Starts True so the check stays required when no row is read or the read fails.
  ''' </summary>
  Private m_LicenceCheckRequired As Boolean = True
  Private m_PutawayAllowLocationChange As Boolean = False
  Private m_ReceivingAllowMultiplePallets As Boolean = False

  Public Sub ReadSiteInfo()
    Dim cmd As New SqlCommand
    Dim rdr As SqlDataReader = Nothing

    TestConnection(cmd)
    cmd.CommandType = CommandType.StoredProcedure
    cmd.CommandText = "rf3_get_site_info"
    ShowWaitCursor()
    Try
      rdr = cmd.ExecuteReader()
      ' Only the first row is used; with no row every field keeps the value it already had.
      If rdr.Read() Then
        m_Company = rdr("company").ToString
        ' Any value other than "N" in either case, an empty or null column included, leaves the
        ' check required.
        m_LicenceCheckRequired = (rdr("licence_check_required").ToString.ToUpper <> "N")
        ' Only "Y" in either case turns these on, so "YES" or an empty column gives False.
        m_PutawayAllowLocationChange = (rdr("putaway_allow_location_change").ToString.ToUpper = "Y")
        m_ReceivingAllowMultiplePallets = (rdr("receiving_allow_multiple_pallets").ToString.ToUpper = "Y")
      End If
    Catch ex As Exception
    End Try
    ' Closed after the Try so it also runs when the query threw; rdr is still Nothing if
    ' ExecuteReader itself failed.
    If rdr IsNot Nothing Then rdr.Close()
    HideWaitCursor()
  End Sub

  Public ReadOnly Property Company() As String
    Get
      Return m_Company
    End Get
  End Property

  Public ReadOnly Property LicenceCheckRequired() As Boolean
    Get
      Return m_LicenceCheckRequired
    End Get
  End Property

  Public ReadOnly Property PutawayAllowLocationChange() As Boolean
    Get
      Return m_PutawayAllowLocationChange
    End Get
  End Property

  Public ReadOnly Property ReceivingAllowMultiplePallets() As Boolean
    Get
      Return m_ReceivingAllowMultiplePallets
    End Get
  End Property

End Class
