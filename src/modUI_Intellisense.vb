Module modUI_Intellisense
    ' This library handles the intellisense processing

    Sub RememberClient(ByVal InClient As String)
        ' ====================================================
        ' Description: Remember the client last used
        ' Parameters: <InClient As String> Client code
        ' ====================================================

        If g_Client <> InClient And InClient <> "" Then
            ' *** v2.2.3.2 *** 
            ' Remember to the config file
            g_Client = InClient
            ' An empty client and the current client are both ignored, so the config is written
            ' only when the client changes.
            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_CLIENT", g_Client)
        End If
    End Sub

End Module
