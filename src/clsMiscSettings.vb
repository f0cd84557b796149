''' <summary>
''' Keeps a user's Y/N flags as one string under the key CHECKBOXES, read with
''' CE_USER_CONFIG_ReadOne and written with CE_USER_CONFIG_UpdateValue for g_UserProfile.UserID.
''' Each enum value is a one-based position in the string, so
''' RECEIPT_TRX_SKU_DEFER_SKU_VALIDATION_TO_POSTING = 1 is its first character. SetCheckboxValue
''' saves at once, while GetCheckboxValue reads whatever was last loaded.
''' </summary>
Public Class clsMiscSettings

  Private m_CHECKBOXES_Dirty As Boolean = False
  Private m_CHECKBOXES_Loaded As Boolean = False
  ''' <summary>
  ''' Shared, so every instance reads and writes the same string, and creating a new instance
  ''' reloads it for all.
  ''' </summary>
  Private Shared m_CHECKBOXES As String = "NNNNNNNNNN"

  Enum ENUM_CHECKBOXES
    RECEIPT_TRX_SKU_DEFER_SKU_VALIDATION_TO_POSTING = 1
  End Enum

  Sub New()
    Try
      ReadSettings()

    Catch ex As Exception

    End Try

  End Sub

  Sub ReadSettings()
    Try
      m_CHECKBOXES_Dirty = False
      m_CHECKBOXES_Loaded = False
      m_CHECKBOXES = CE_USER_CONFIG_ReadOne(g_UserProfile.UserID, "CHECKBOXES")
      If m_CHECKBOXES = "" Then m_CHECKBOXES = "NNNNNNNNNN"
      m_CHECKBOXES_Loaded = True

    Catch ex As Exception

    End Try
  End Sub

  Function GetCheckboxValue(ByVal index As ENUM_CHECKBOXES) As Boolean
    ' Only y or Y counts as set; for example "YNNN" gives True for index 1, and a position beyond
    ' the string's end gives False.
    If UCase(Mid(m_CHECKBOXES, index, 1)) = "Y" Then
      Return True
    Else
      Return False
    End If
  End Function

  Sub SetCheckboxValue(ByVal index As ENUM_CHECKBOXES, ByVal InFlag As Boolean)
    If Not m_CHECKBOXES_Loaded Then ReadSettings()
    If InFlag Then
      Mid(m_CHECKBOXES, index, 1) = "Y"
    Else
      Mid(m_CHECKBOXES, index, 1) = "N"
    End If
    m_CHECKBOXES_Dirty = True

    WriteSettings()
  End Sub

  Sub WriteSettings()
    ' Writes only after a successful read, so a value that was never loaded is not saved over the
    ' stored one.
    If m_CHECKBOXES_Dirty AndAlso m_CHECKBOXES_Loaded Then
      CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "CHECKBOXES", m_CHECKBOXES)
      m_CHECKBOXES_Dirty = False
    End If
  End Sub


End Class
