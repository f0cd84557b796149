' Moves the replenishment screen's tab control to a requested page and sets the captions and
' enabled state of the two soft-key menu items to match. It also tracks the current and previous
' page indexes, so any request above 3 sends the user back to the page they came from.
Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary.UserProfile
Imports WMS_RF3_ClassLibrary.SalesOrderHdr
Imports WMS_RF3_ClassLibrary.SalesOrderDetail
Imports WMS_RF3_ClassLibrary.ClientInfo

Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Tabpage SwitchTabPage codes"

    ''' <summary>
    ''' Only targets of 3 or less take the menu-setup and page-change branch. Passing
    ''' InSetSelectedIndexFlag as False leaves the selected page and the previous-page record
    ''' untouched, so only the menus are refreshed and the current page is re-read.
    ''' </summary>
    Private Function SwitchTabPage(ByVal InTargetTabPage As Integer, Optional ByVal InSetSelectedIndexFlag As Boolean = True) As Integer
        'SwitchTabPage to tab page.

        If InTargetTabPage <= 3 Then

            Select Case InTargetTabPage
                ' Page 0 has no soft-key actions, so both items are blanked and disabled.
                Case 0
                    MenuItem1.Text = ""
                    MenuItem2.Text = ""
                    MenuItem1.Enabled = False
                    MenuItem2.Enabled = False

                ' Pages 1 and 2 offer only Clear on the first item, and the second item stays
                ' blank and disabled.
                Case 1, 2
                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ""
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = False

                Case 11 'TQ Pack Pallet
                    m_SelectedTrxTab = 11

                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True
                    ' Focus moves to the pack pallet box only while it is still empty, so a value
                    ' already entered is not re-focused.
                    If cboTQ_PackPalletNo.Text = "" Then cboTQ_PackPalletNo.Focus()

                Case 15 'TQ Return Pallet
                    m_SelectedTrxTab = 15

                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 13 'TQ Transfer By Sku
                    m_SelectedTrxTab = 13

                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 12 'TQ Transfer By Pallet
                    m_SelectedTrxTab = 12

                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 14
                    ' Target 14 records the same m_SelectedTrxTab value as target 12, but its
                    ' first item reads Header rather than Clear.
                    m_SelectedTrxTab = 12

                    MenuItem1.Text = ML_Text("Header")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 3, 4, 5, 6 'Pending Pick
                    MenuItem1.Text = ML_Text("Header")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 7, 8 'Task
                    MenuItem1.Text = ML_Text("Header")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 9 'Locker
                    MenuItem1.Text = ML_Text("Header")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 10 'Undo
                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True

                Case 17 'Acknowledgement
                    MenuItem1.Text = ML_Text("Clear")
                    MenuItem2.Text = ML_Text("Back")
                    MenuItem1.Enabled = True
                    MenuItem2.Enabled = True
            End Select

            If InSetSelectedIndexFlag = True Then
                ' This is copied before m_CurrentTabControlPage is overwritten below, so it keeps
                ' the page being left. For example, moving from 1 to 3 stores 1 here.
                m_PreviousTabControlPage = m_CurrentTabControlPage  'Get the previous tab page
                CType(TabControl1, TabControl).SelectedIndex = InTargetTabPage
            End If

            ' This is read back from the control rather than taken from InTargetTabPage, so it is
            ' still correct when the flag is False.
            m_CurrentTabControlPage = CType(TabControl1, TabControl).SelectedIndex   'Get the current tab page
        Else
            ' An out-of-range target acts as Back and leaves the menu items as they were. For
            ' example, on page 2 reached from 1, a request for 7 returns to 1. Both indexes then
            ' hold 1, so a second such request stays on 1.
            CType(TabControl1, TabControl).SelectedIndex = m_PreviousTabControlPage
            m_CurrentTabControlPage = m_PreviousTabControlPage

        End If
    End Function

#End Region




End Class
