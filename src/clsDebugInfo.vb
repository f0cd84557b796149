''' <summary>
''' Debug mode of the device, kept in ce_system_config (DEBUG, DEBUG_USER_ID, DEBUG_PLATFORM) and
''' set on the setup form. DebugEnabled is read from the local database on first use.
''' </summary>
Public Class clsDebugInfo

  Private Shared m_DebugEnabled As Boolean = False
  Private Shared m_DebugEnabledRead As Boolean = False

  Public Shared Property DebugEnabled() As Boolean
    Get
      If Not m_DebugEnabledRead Then
        m_DebugEnabled = (CE_SYSTEM_CONFIG_ReadOne("DEBUG")(1) = "TRUE")
        m_DebugEnabledRead = True
      End If
      Return m_DebugEnabled
    End Get
    Set(ByVal Value As Boolean)
      m_DebugEnabled = Value
      m_DebugEnabledRead = True
    End Set
  End Property

  Public Shared ReadOnly Property DebugUserID() As String
    Get
      Return CE_SYSTEM_CONFIG_ReadOne("DEBUG_USER_ID")(1)
    End Get
  End Property

  Public Shared ReadOnly Property DebugPlatform() As String
    Get
      Return CE_SYSTEM_CONFIG_ReadOne("DEBUG_PLATFORM")(1)
    End Get
  End Property

End Class
