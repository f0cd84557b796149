' Turns a row picked in the popup's ListView1 into result values and handles the popup's delete
' action. On each selection change, m_CurrentPopup decides which columns of the chosen row are
' copied into m_SelectedResult through m_SelectedResult7, and the Select button and details
' checkbox are then enabled. For the popup kinds handled in MenuItem1_Click, the menu item instead
' calls PopupDelete. PopupDelete sets m_Deleted, hides the form and returns focus to
' m_CallingForm. SetFocusOnExit then writes m_SelectedResult2 into an optional text control and
' puts the caret at the end of g_FocusControl. Option Compare Text makes the Select Case popup
' names and the "txt" prefix checks ignore case.
Option Compare Text

Imports System.Runtime.InteropServices
Imports Microsoft.WindowsCE.Forms
Imports System.Math
Imports WMS_RF3_ClassLibrary

Partial Public Class frmPopup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each For Each walks SelectedIndices and overwrites the result fields, so if several rows are
    ''' selected the last index enumerated wins. When the event fires with nothing selected, the
    ''' loops run zero times, the fields keep their earlier values, and btnSelect is still enabled.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

        ' Integer matches the positions that SelectedIndices enumerates, which are used directly
        ' as indexes into ListView1.Items.
        Dim index As Integer

        ' Enable the chkShowDetailCheckbox
        chkShowDetails.Enabled = True

        ' SubItems(0) is the row's own Text, so SubItems(1) is the second visible column. A popup
        ' name that matches no Case leaves every result field unchanged.
        Select Case m_CurrentPopup
            Case "CARTON_NOS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "CARTON_SERIALS", "CARTON_SERIALS_ASN"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "CLIENT"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "CUSTOMER"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "DB_CONNECTION"
                For Each index In Me.ListView1.SelectedIndices
                    ' Only this case and RECEIPT_DETAIL read the first column. Seven consecutive
                    ' columns, 0 through 6, fill all seven result fields, so every row must have
                    ' at least seven columns.
                    m_SelectedResult = ListView1.Items(index).Text
                    m_SelectedResult2 = ListView1.Items(index).SubItems(1).Text
                    m_SelectedResult3 = ListView1.Items(index).SubItems(2).Text
                    ' Index 3 and above exist only if the list was filled with that many columns;
                    ' a shorter row throws ArgumentOutOfRangeException here.
                    m_SelectedResult4 = ListView1.Items(index).SubItems(3).Text
                    m_SelectedResult5 = ListView1.Items(index).SubItems(4).Text
                    m_SelectedResult6 = ListView1.Items(index).SubItems(5).Text
                    m_SelectedResult7 = ListView1.Items(index).SubItems(6).Text
                Next
                ' Always enable delete for this option.
                Me.MenuItem1.Enabled = True
            Case "GRADE", "CLIENT_GRADES"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "ITEM_UOMS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "LOCATIONS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "LOCATION_PALLETS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                    ' The second result comes from column 2. SetFocusOnExit can later copy it into
                    ' m_OptionalControl2.
                    m_SelectedResult2 = ListView1.Items(index).SubItems(2).Text
                Next
            Case "OPEN_LOAD_SUMMARY"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "OPEN_RECEIPTS", "OPEN_RECEIPTS_BY_PO"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                    ' Three adjacent columns, 1 to 3, are returned for both receipt popup names
                    ' sharing this branch.
                    m_SelectedResult2 = ListView1.Items(index).SubItems(2).Text
                    m_SelectedResult3 = ListView1.Items(index).SubItems(3).Text
                Next
            Case "OPEN_PICK_LISTS", "CURRENT_WOS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "OPEN_POS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                    m_SelectedResult2 = ListView1.Items(index).SubItems(2).Text
                Next
            Case "OPEN_SOS", "CURRENT_SOS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                    ' Column 2 is skipped, so the second result comes from column 3 for both order
                    ' popup names.
                    m_SelectedResult2 = ListView1.Items(index).SubItems(3).Text
                Next
            Case "PALLET_CARTONS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "PALLET_NOS", "PALLETS_PENDING_PUTAWAY", "PALLETS_PENDING_DESPATCH"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "PALLET_ITEMS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                    m_SelectedResult2 = ListView1.Items(index).SubItems(2).Text
                    ' The third result jumps to column 8, so these rows need at least nine
                    ' columns.
                    m_SelectedResult3 = ListView1.Items(index).SubItems(8).Text
                Next
            Case "PACK_PALLET_ITEMS_STANDARD"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text                  ' ITEM
                    ' The column numbers follow the trailing remarks: 24 for the serial and 25 for
                    ' the second serial. A row shorter than 26 columns throws.
                    m_SelectedResult2 = ListView1.Items(index).SubItems(24).Text                ' SERIAL_NO
                    m_SelectedResult3 = ListView1.Items(index).SubItems(25).Text                ' SERIAL_NO2
                Next
                ' The delete item is gated only when it carries a caption; with a blank caption
                ' its Enabled state is left as it was. For example, a row whose column 25 is ""
                ' disables delete, and a non-empty value enables it.
                If Not MenuItem1.Text = "" Then
                    ' All other delete lines require serial.
                    If m_SelectedResult3 <> "" Then
                        Me.MenuItem1.Enabled = True
                    Else
                        Me.MenuItem1.Enabled = False
                    End If
                End If
            Case "PALLET_ITEMS_STOCKCOUNT"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text               ' ITEM
                    ' This stock-count variant reads the serial from column 29, not 24, and never
                    ' touches MenuItem1.
                    m_SelectedResult2 = ListView1.Items(index).SubItems(29).Text             ' SERIAL_NO
                Next
            Case "PALLET_ITEMS_STANDARD"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text               ' ITEM
                    m_SelectedResult2 = ListView1.Items(index).SubItems(29).Text             ' SERIAL_NO
                Next
                If Not MenuItem1.Text = "" Then
                    ' All other delete lines require serial.
                    If m_SelectedResult <> "" And m_SelectedResult2 <> "" Then
                        Me.MenuItem1.Enabled = True
                    Else
                        Me.MenuItem1.Enabled = False
                    End If
                End If
            Case "PARAMETER_ITEM_SIZE", "PARAMETER_ITEM_CLASS", "PARAMETER_ITEM_COLOR", "PARAMETER_COUNTRY_ORIGIN"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "PICK_SO_LINE_MATCHING_PALLETS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                    m_SelectedResult2 = ListView1.Items(index).SubItems(2).Text
                    ' Five results come from columns 1, 2, 5, 6 and 7; columns 3 and 4 are not
                    ' read.
                    m_SelectedResult3 = ListView1.Items(index).SubItems(5).Text
                    m_SelectedResult4 = ListView1.Items(index).SubItems(6).Text
                    m_SelectedResult5 = ListView1.Items(index).SubItems(7).Text
                Next
            Case "PRODUCT_PICKFACES"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                    ' The second result is column 5, not column 2.
                    m_SelectedResult2 = ListView1.Items(index).SubItems(5).Text
                Next
            Case "PRODUCT_PPQ"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                    m_SelectedResult2 = ListView1.Items(index).SubItems(2).Text
                Next
            Case "PO_ITEMS", "PRODUCT_LIST", "SO_SERIAL_ITEMS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "RECEIPT_ASN_ITEMS", "RECEIPT_CUSTOM_LOT_NOS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "RECEIPT_DETAIL"
                For Each index In Me.ListView1.SelectedIndices
                    ' This popup returns the row's first-column text, not SubItems(1).
                    m_SelectedResult = ListView1.Items(index).Text
                Next
            Case "RECEIPT_REF_NO"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                    m_SelectedResult2 = ListView1.Items(index).SubItems(2).Text
                    m_SelectedResult3 = ListView1.Items(index).SubItems(3).Text
                Next
            Case "SERIAL_NOS", "SO_ITEM_SERIALS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "SKU_LIST"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "STOCK_COUNT_LOCATIONS", "STOCK_COUNT_PALLETS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "USER_WAREHOUSES"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
            Case "USER_RECEIPT_STATIONS", "USER_DESPATCH_STATIONS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                    m_SelectedResult2 = ListView1.Items(index).SubItems(2).Text
                Next
            Case "ZONETYPE_LOCATIONS"
                For Each index In Me.ListView1.SelectedIndices
                    m_SelectedResult = ListView1.Items(index).SubItems(1).Text
                Next
        End Select

        ' Any selection change in a listed popup, or in an unlisted one, makes Select available.
        btnSelect.Enabled = True

    End Sub

    ''' <summary>
    ''' Clicking the item does something only for these three popup names; for any other popup the
    ''' click is ignored even if the item is enabled. Both branches end in the same PopupDelete
    ''' call.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Select Case m_CurrentPopup
            Case "DB_CONNECTION", "PALLET_ITEMS_STANDARD"
                PopupDelete()
            Case "PACK_PALLET_ITEMS_STANDARD"
                PopupDelete()
        End Select

    End Sub

    ''' <summary>
    ''' Hide is used, not Close, so the form instance and its fields, including m_Deleted and the
    ''' result fields, stay readable by the calling form afterwards.
    ''' </summary>
    Private Sub PopupDelete()
        ' Issue #2136
        m_Deleted = True
        Me.Hide()
        ' m_CallingForm must be set before the popup is shown, or this line throws a
        ' NullReferenceException.
        m_CallingForm.Focus()
        ' End #2136

        ' Set the focus back 
        SetFocusOnExit()

    End Sub

    ' Set Focus on Exit
    Private Sub SetFocusOnExit()
        ' Only a control whose name starts with "txt" (in any case, because of Option Compare
        ' Text) receives m_SelectedResult2. Names shorter than three characters make Substring
        ' throw.
        If Not m_OptionalControl2 Is Nothing Then
            If (m_OptionalControl2.Name.Substring(0, 3) = "txt") Then
                m_OptionalControl2.Text = m_SelectedResult2
            End If
        End If
        If Not g_FocusControl Is Nothing Then
            ' Focus is set before the caret is moved, so the caret position applies to the control
            ' now active.
            g_FocusControl.Focus()
            If (g_FocusControl.Name.Substring(0, 3) = "txt") Then
                ' For example, text "A12" gives len 3, and the caret is placed after the last
                ' character, ready for more typing.
                Dim len As Int32 = g_FocusControl.Text.Length
                If (len > 0) Then
                    ' DirectCast succeeds only if the control really is a TextBox; the "txt" name
                    ' prefix is the only check made before the cast.
                    DirectCast(g_FocusControl, TextBox).SelectionStart = len
                End If
            End If
            ' Clearing the shared focus target stops a later popup from refocusing this control
            ' unless a caller sets it again.
            g_FocusControl = Nothing
        End If
    End Sub

End Class
