#Region "Option Statements"

Option Explicit On
Option Strict On

#End Region

#Region "Imports Statements"

Imports WMS_RF3.modGlobalVariables
Imports WMS_RF3.modLanguage
Imports WMS_RF3.modServerParams
Imports WMS_RF3.modUI

#End Region

Partial Public Class frmSetup
    Inherits System.Windows.Forms.Form

#Region "Controls"

#End Region

#Region "Class Variables"

#End Region

#Region "Event Procedures"

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the stored name is cleared before
    ''' acting so that a later activation does not repeat the work.
    ''' </summary>
    Private Sub frmSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' In VB a Nothing string equals "", so an unset name skips the handling just as an empty
        ' one does.
        If ((m_LastActiveControlName = "") = False) Then
            Select Case m_LastActiveControlName
                Case "btnSQLPopup"
                    'Call method to handle a database selection
                    m_LastActiveControlName = ""
                    ' IsSelected is checked first, so if both flags are set only the apply runs.
                    ' If neither is set, nothing is applied but the menu item is still reset.
                    If g_frmPopup.IsSelected Then
                        ApplySelectedSQLConnection()
                    ElseIf g_frmPopup.IsDeleted Then
                        DeleteSelectedSQLConnection()
                    End If
                    'Make sure to disable the menu item no matter what
                    g_frmPopup.MenuItem1.Text = ""
                    ' The popup is held in a global, so its menu text and enabled state would
                    ' otherwise persist into its next use.
                    g_frmPopup.MenuItem1.Enabled = False

            End Select
        End If
    End Sub

    Private Sub frmSetup_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        'Close the form
        If (Me.MinimizeBox = False) Then
            ' With MinimizeBox set, the form is not passed to CloseForm here.
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmSetup_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'Cannot close the form here, because the user might invoke form-closing on
        'another form.
    End Sub

#End Region

End Class
