Partial Public Class frmRelocate
    Inherits System.Windows.Forms.Form

#Region "Controls"

#End Region

#Region "Private variable declarations"

#End Region

#Region "Pallet Relocation Methods"

#Region "Form Events"

    Private Sub frmRelocatePallet_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        'We need to determine what control to set the focus to after we have returned from another form.
        'This will depend on which control had focus in the parent form prior to calling the child form.

        Dim OldControlName As String

        ' Activated fires on every return to this form, not only after a lookup, so an empty name
        ' means no popup result is waiting and nothing is changed.
        If m_LastActiveControlName <> "" Then
            OldControlName = m_LastActiveControlName 'To retain original value before resetting it

            ' These names must match, case included, the value stored before the popup was opened;
            ' an unmatched name is only cleared below and leaves focus untouched.
            Select Case OldControlName
                Case Is = "btnL_Client"
                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> Me.txtL_Client.Text Then
                            ' ClearFields has to run before the new client is written, or it would
                            ' wipe the value just chosen; a new client invalidates every location,
                            ' pallet and grade already entered.
                            ClearFields() 'This will reset all the form controls
                            Me.txtL_Client.Text = g_frmPopup.SelectedResult
                            RememberClient(Me.txtL_Client.Text)
                            g_FocusControl = txtL_SourceLocation
                        Else
                            g_FocusControl = txtL_Client 'Set the focus back to the same control
                        End If
                    Else
                        g_FocusControl = txtL_Client 'Set the focus back to the same control
                    End If

                Case Is = "btnL_SourceLocation"

                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        ' Picking the same location again skips the stock lookup and keeps focus
                        ' here, so the screen is not reloaded for an unchanged value.
                        If g_frmPopup.SelectedResult <> Me.txtL_SourceLocation.Text Then
                            Me.txtL_SourceLocation.Text = g_frmPopup.SelectedResult

                            ' The warehouse comes from txtL_Warehouse, so an empty warehouse box
                            ' gives the location object an empty warehouse. Both fields are set
                            ' before GetSourceLocationStockInfo is called.
                            m_SourceLocation.Warehouse = txtL_Warehouse.Text
                            m_SourceLocation.Location = txtL_SourceLocation.Text

                            'Given the source location and warehouse, lookup the pallet that is
                            'going to be moved. This will only happen if the source location is a
                            'pallet based location.

                            GetSourceLocationStockInfo()

                            g_FocusControl = txtL_DestinationLocation
                        Else
                            g_FocusControl = txtL_SourceLocation 'Set the focus back to the same control
                        End If
                    Else
                        g_FocusControl = txtL_SourceLocation 'Set the focus back to the same control
                    End If

                Case Is = "btnL_DestinationLocation"

                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> Me.txtL_DestinationLocation.Text Then
                            Me.txtL_DestinationLocation.Text = g_frmPopup.SelectedResult

                            m_DestinationLocation.Warehouse = txtL_Warehouse.Text
                            m_DestinationLocation.Location = txtL_DestinationLocation.Text

                            'When checking the destination location status, display the current
                            'pallet quantity if this is a floor stack or display the current 
                            'pallet integrity if this is a rack location.

                            GetDestinationLocationStockInfo()

                        End If
                    End If

                    ' Unlike the other lookups, focus returns to the destination box whether or
                    ' not a new value was chosen or the popup was cancelled.
                    g_FocusControl = txtL_DestinationLocation 'Set the focus back to the same control

                Case Is = "btnP_Grade"

                    m_LastActiveControlName = ""
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> Me.txtP_Grade.Text Then
                            Me.txtP_Grade.Text = g_frmPopup.SelectedResult
                        End If
                    End If

                    g_FocusControl = txtP_Grade

                ' This branch reads no popup result; focus moves on only when pallet, warehouse
                ' and source location are all filled, otherwise it goes back to the pallet number.
                Case Is = "btnDetails"

                    m_LastActiveControlName = ""

                    If Me.txtPalletNo.Text <> "" And _
                       Me.txtL_Warehouse.Text <> "" And _
                       Me.txtL_SourceLocation.Text <> "" Then

                        'Don't reload the information
                        g_FocusControl = txtL_DestinationLocation
                    Else
                        g_FocusControl = txtPalletNo
                    End If

                Case Is = "btnPalletNo"
                    m_LastActiveControlName = ""

                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> Me.txtPalletNo.Text Then
                            Me.txtPalletNo.Text = g_frmPopup.SelectedResult

                            'Refresh the screen with new pallet info
                            GetPalletInfo()

                        End If
                    End If

                    ' Focus depends on the pallet box after the popup, so a cancelled lookup with
                    ' an existing pallet number still moves on to the destination.
                    If txtPalletNo.Text = "" Then
                        g_FocusControl = txtPalletNo
                    Else
                        g_FocusControl = txtL_DestinationLocation
                    End If

            End Select

            ' Clears the name for every path, including names no Case matches, so a later
            ' activation cannot replay the same result.
            m_LastActiveControlName = ""

        End If

    End Sub

    Private Sub frmRelocateCarton_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        If Me.MinimizeBox = False Then
            CloseForm(Me)
        End If

    End Sub

    Private Sub frmRelocatePallet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ClosingForm(Me, e)

    End Sub

#End Region

#Region "Sub Routines"

    ''' <summary>
    ''' The pallet grade box and its lookup button are usable only while chkP_Grade is ticked;
    ''' ReadOnly and Enabled are always switched together so the box cannot be typed into while
    ''' disabled.
    ''' </summary>
    Private Sub EnableDisablePalletGradeChange()

        If chkP_Grade.Checked = True Then
            btnP_Grade.Enabled = True
            txtP_Grade.ReadOnly = False
            txtP_Grade.Enabled = True
        Else
            btnP_Grade.Enabled = False
            txtP_Grade.ReadOnly = True
            txtP_Grade.Enabled = False
        End If

    End Sub

#End Region

#End Region

#Region "Item Relocation Methods"

#Region "Sub Routines"

    ''' <summary>
    ''' Same rule as the pallet grade, applied to the item grade controls through chkI_Grade.
    ''' </summary>
    Private Sub EnableDisableItemGradeChange()

        If chkI_Grade.Checked = True Then
            btnI_Grade.Enabled = True
            txtI_Grade.ReadOnly = False
            txtI_Grade.Enabled = True
        Else
            btnI_Grade.Enabled = False
            txtI_Grade.ReadOnly = True
            txtI_Grade.Enabled = False
        End If

    End Sub

#End Region

#End Region

End Class
