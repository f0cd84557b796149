' Shows a reusable popup that lists either the pickface rows for one item, limited to the
' signed-in user's warehouse, or that item's PPQ rows, each read from a stored procedure, and
' handles the popup's close, cancel, select, find and detail-view behaviour. Each Popup method
' stores the calling form and focus control, rebuilds the grid columns only when the popup kind
' changes, loads numbered rows, clears the previous selection result and shows the form without
' blocking. PopupCancel and PopupSelect later hide the form and hand focus back through those
' stored fields. Find and the details view work on whatever ListView1 currently holds, so they
' serve both popup kinds. Option Compare Text makes the string equality tests and Like matches
' below ignore case.
Option Compare Text

Partial Public Class frmPopup
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Returns as soon as the form is shown, because Show does not wait for the user. Errors from
    ''' the query become numbered rows in the list rather than exceptions, so the caller always gets
    ''' a visible popup.
    ''' </summary>
    Public Sub PopupProductPickfaces(ByVal sender As Object, ByRef InFocusControl As System.Windows.Forms.Control, ByVal InClient As String, ByVal InItemNo As String)
        ' Stored so that the Deactivate handler, PopupCancel and PopupSelect can return activation
        ' or focus to the caller. CType throws if sender is not a Form.
        m_CallingForm = CType(sender, Windows.Forms.Form)
        m_FocusControl = InFocusControl

        ShowWaitCursor()

        With ListView1
            ' Columns are rebuilt only when switching from another popup kind. A repeat call for
            ' the same kind keeps the headers and clears only the rows.
            If m_CurrentPopup <> "PRODUCT_PICKFACES" Then
                m_CurrentPopup = "PRODUCT_PICKFACES"
                .Columns.Clear()
                .Items.Clear()
                With .Columns
                    .Add(LV_GridColumnHeader("#", -1, ""))
                    .Add(LV_GridColumnHeader("Location", -1, ""))
                    .Add(LV_GridColumnHeader("Grade", -1, ""))
                    .Add(LV_GridColumnHeader("Max Qty", -1, ""))
                    .Add(LV_GridColumnHeader("UOM", -1, ""))
                    .Add(LV_GridColumnHeader("Warehouse", -1, ""))
                End With
            Else
                .Items.Clear()
            End If
        End With
        Me.Text = "Pickfaces"
        ' Set on every call, unlike the column headers, so the title follows the item even when
        ' the grid is reused.
        lblTitle.Text = "Pickfaces for " & InItemNo

        'Populate SQL command.
        Dim SQLcmd As New SqlClient.SqlCommand
        Dim SQLreader As SqlClient.SqlDataReader = Nothing
        TestConnection(SQLcmd)

        SQLcmd.CommandType = CommandType.StoredProcedure

        SQLcmd.CommandText = "rf3_wrapper_get_item_pickarea"
        SQLcmd.Parameters.Add(New SqlClient.SqlParameter("@client", InClient))
        SQLcmd.Parameters.Add(New SqlClient.SqlParameter("@item_no", InItemNo))

        Dim rowctr As Integer = 0
        Dim oItem As ListViewItem
        Dim WorkUOM As String = ""
        Try
            ' A failed execute adds a single error row numbered 1 and jumps past the read and
            ' Close, because SQLreader is still Nothing. The popup then shows the error text as
            ' its only content.
            SQLreader = SQLcmd.ExecuteReader()
        Catch SQLex As SqlClient.SqlException
            rowctr += 1
            ListView1.Items.Add(New ListViewItem(New String() {CStr(rowctr), ExceptionMessage("SQL Exception", SQLex, SQLcmd)}))
            GoTo Exit_PopupProductPickfaces
        Catch ex As Exception
            rowctr += 1
            ListView1.Items.Add(New ListViewItem(New String() {CStr(rowctr), ExceptionMessage("Timeout Error", ex, SQLcmd)}))
            GoTo Exit_PopupProductPickfaces
        End Try

        ' A failure partway through reading keeps the rows already added, adds an error row after
        ' them and still shows the popup.
        Try
            Do While SQLreader.Read
                ' Rows from other warehouses are skipped without using up a number, so the #
                ' column stays consecutive. For example, rows for warehouses A, B, A with the user
                ' in A are shown as #1 and #2.
                If SQLreader.Item("warehouse").ToString = g_UserProfile.Warehouse Then
                    rowctr += 1
                    oItem = New ListViewItem
                    With oItem
                        ' The pick unit is read first because it both formats the maximum quantity
                        ' and fills the UOM column.
                        WorkUOM = SQLreader.Item("pick_unit").ToString
                        .Text = CStr(rowctr)
                        .SubItems.Add(SQLreader.Item("location").ToString)
                        .SubItems.Add(SQLreader.Item("grade").ToString)
                        ' max_qty is taken as text, converted with CDbl2, then formatted by
                        ' clsUOM.FormatQty for this row's unit.
                        .SubItems.Add(clsUOM.FormatQty(WorkUOM, CDbl2(SQLreader.Item("max_qty").ToString)))
                        .SubItems.Add(WorkUOM)
                        .SubItems.Add(SQLreader.Item("warehouse").ToString)
                    End With
                    ListView1.Items.Add(oItem)
                End If
            Loop
        Catch ex As Exception
            ' The error row continues the numbering. After three data rows, for example, it
            ' appears as #4.
            rowctr += 1
            ListView1.Items.Add(New ListViewItem(New String() {CStr(rowctr), ExceptionMessage("Read Error", ex, SQLcmd)}))
        End Try

        Try
            ' Only a SqlException from Close is swallowed, so the popup is still shown. Any other
            ' exception type raised here leaves the method.
            SQLreader.Close()
        Catch SQLex As SqlClient.SqlException
        End Try

' Reached both by falling through and by the GoTo after a failed execute. Every path therefore
' clears the previous result and leaves btnSelect and both menu items blank and disabled, and
' nothing in this file enables them again.
Exit_PopupProductPickfaces:
        m_SelectedResult = ""
        m_SelectedResult2 = ""
        m_Selected = False
        m_Deleted = False

        btnSelect.Enabled = False
        MenuItem1.Text = ""
        MenuItem1.Enabled = False
        MenuItem2.Text = ""
        MenuItem2.Enabled = False

        HideWaitCursor()

        ' Raising the form before Show puts a popup that is already visible back over the calling
        ' form.
        BringToFront()
        Show()
    End Sub

    ''' <summary>
    ''' Follows the same steps as PopupProductPickfaces, with three differences: every returned row
    ''' is listed, values are shown as returned without unit formatting, and the caption and title
    ''' are fixed per popup kind.
    ''' </summary>
    Public Sub PopupProductPPQ(ByVal sender As Object, ByRef InFocusControl As System.Windows.Forms.Control, ByVal InClient As String, ByVal InItemNo As String)
        m_CallingForm = CType(sender, Windows.Forms.Form)
        m_FocusControl = InFocusControl

        ShowWaitCursor()

        With ListView1
            If m_CurrentPopup <> "PRODUCT_PPQ" Then
                m_CurrentPopup = "PRODUCT_PPQ"
                ' Caption and title are set only on a kind switch because they do not mention the
                ' item.
                Me.Text = "Product PPQ"
                lblTitle.Text = "Product PPQ List"
                .Columns.Clear()
                .Items.Clear()
                .Columns.Add(LV_GridColumnHeader("#"))
                .Columns.Add(LV_GridColumnHeader("PPQ Code", 20))
                .Columns.Add(LV_GridColumnHeader("PPQ Qty", 20))
                .Columns.Add(LV_GridColumnHeader("Outer UOM", 20))
                .Columns.Add(LV_GridColumnHeader("Inner UOM", 20))
                .Columns.Add(LV_GridColumnHeader("Lowest UOM", 20))
                .Columns.Add(LV_GridColumnHeader("Inner Count", 20))
                .Columns.Add(LV_GridColumnHeader("Lowest Count", 20))
            Else
                .Items.Clear()
            End If
        End With

        'Populate SQL command.
        Dim SQLcmd As New SqlClient.SqlCommand
        Dim SQLreader As SqlClient.SqlDataReader = Nothing

        ' The connection step runs before the command type, text and parameters are filled in, in
        ' the same order as the pickface query.
        TestConnection(SQLcmd)
        SQLcmd.CommandType = CommandType.StoredProcedure
        SQLcmd.CommandText = "rf3_get_product_ppq_multi"
        SQLcmd.Parameters.Add(New SqlClient.SqlParameter("@client", InClient))
        SQLcmd.Parameters.Add(New SqlClient.SqlParameter("@item_no", InItemNo))

        Dim rowctr As Integer = 0
        Dim oItem As ListViewItem
        Dim WorkUOM As String = ""
        Try
            SQLreader = SQLcmd.ExecuteReader()
        Catch SQLex As SqlClient.SqlException
            rowctr += 1
            ListView1.Items.Add(New ListViewItem(New String() {CStr(rowctr), ExceptionMessage("SQL Exception", SQLex, SQLcmd)}))
            GoTo Exit_PopupProductPPQ
        Catch ex As Exception
            rowctr += 1
            ListView1.Items.Add(New ListViewItem(New String() {CStr(rowctr), ExceptionMessage("Timeout Error", ex, SQLcmd)}))
            GoTo Exit_PopupProductPPQ
        End Try

        Try
            Do While SQLreader.Read
                ' No warehouse filter is applied here, so the row number counts every row the
                ' procedure returns.
                rowctr += 1
                oItem = New ListViewItem
                With oItem
                    .Text = CStr(rowctr)
                    .SubItems.Add(SQLreader.Item("ppq_code").ToString)
                    .SubItems.Add(SQLreader.Item("ppq_qty").ToString)
                    .SubItems.Add(SQLreader.Item("outer_uom").ToString)
                    .SubItems.Add(SQLreader.Item("inner_uom").ToString)
                    .SubItems.Add(SQLreader.Item("lowest_uom").ToString)
                    .SubItems.Add(SQLreader.Item("inner_count").ToString)
                    .SubItems.Add(SQLreader.Item("lowest_count").ToString)
                End With
                ListView1.Items.Add(oItem)
            Loop
        Catch ex As Exception
            rowctr += 1
            ListView1.Items.Add(New ListViewItem(New String() {CStr(rowctr), ExceptionMessage("Read Error", ex, SQLcmd)}))
        End Try

        Try
            SQLreader.Close()
        Catch SQLex As SqlClient.SqlException
        End Try

' Shared by the normal path and the GoTo after a failed execute, so the selection state is reset
' whether or not rows loaded.
Exit_PopupProductPPQ:
        m_SelectedResult = ""
        m_SelectedResult2 = ""
        m_Selected = False
        m_Deleted = False

        btnSelect.Enabled = False
        MenuItem1.Text = ""
        MenuItem1.Enabled = False
        MenuItem2.Text = ""
        MenuItem2.Enabled = False

        HideWaitCursor()

        BringToFront()
        Show()
    End Sub

    Private Sub frmPopup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Unless m_ForceCloseForm is set, a close request never disposes the form. The instance
    ''' survives for reuse, which the popup methods rely on when they compare m_CurrentPopup between
    ''' calls.
    ''' </summary>
    Private Sub frmPopup_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not m_ForceCloseForm Then
            ' Handle any request to "close" by treating it as a cancel.
            e.Cancel = True
            PopupCancel()
        End If
    End Sub

    ''' <summary>
    ''' Hands activation back to the calling form whenever the popup loses it. The Nothing check
    ''' covers deactivation before any Popup method has stored a caller.
    ''' </summary>
    Private Sub frmPopup_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        If Not (m_CallingForm Is Nothing) Then
            m_CallingForm.Activate()
        End If
    End Sub

    Private Sub frmPopup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*********************************************************************************
        '
        ' Name: frmPopup_Load (sub)
        '
        ' Abstract: Load and display form.
        '
        ' Input: sender = Object initiating call
        '        e = Calling arguments(None)
        '
        ' Return value: None.
        '
        '*********************************************************************************

        InitFormSize(Me)

        InitMainMenu1(mainMenu1, PanelA, PanelB)

        ' ListView1 and ListViewDetails occupy the same area, and z-order decides which one is
        ' visible. The list starts on top.
        With ListView1
            .FullRowSelect = True
            .View = View.Details
            .BringToFront()
        End With

        With ListViewDetails
            With .Columns
                ' The details grid gets its two fixed columns once at load, whereas ListView1's
                ' columns are set by each popup method.
                .Add(LV_GridColumnHeader("Param"))
                .Add(LV_GridColumnHeader("Value"))
            End With
            .FullRowSelect = True
            .View = View.Details
            .SendToBack()
        End With

        ' Starts disabled. PopupCancel and PopupSelect also disable it, and nothing in this file
        ' enables it.
        chkShowDetails.Enabled = False

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        PopupCancel()
    End Sub

    ''' <summary>
    ''' Shared by the Cancel button and the Closing handler. Unchecking chkShowDetails raises its
    ''' CheckStateChanged handler, which brings ListView1 back in front before the form is hidden.
    ''' </summary>
    Private Sub PopupCancel()
        If chkShowDetails.Checked Then
            chkShowDetails.Checked = False
            chkShowDetails.Enabled = False
        End If
        ' The cancel path leaves m_SelectedResult and m_SelectedResult2 at the values the popup
        ' method gave them.
        m_Selected = False
        Me.Hide()
        ' Requires a Popup method to have set m_CallingForm first, since it is used here without a
        ' Nothing check.
        m_CallingForm.Focus()
        SetFocusOnExit()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        PopupSelect()
    End Sub

    ''' <summary>
    ''' Has the same teardown as PopupCancel but marks the popup as selected. It does not itself
    ''' fill m_SelectedResult.
    ''' </summary>
    Private Sub PopupSelect()
        If chkShowDetails.Checked Then
            chkShowDetails.Checked = False
            chkShowDetails.Enabled = False
        End If
        m_Selected = True
        Me.Hide()
        m_CallingForm.Focus()
        SetFocusOnExit()
    End Sub

    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
        '*********************************************************************************
        '
        ' Name: SIP_EnabledChanged (sub)
        '
        ' Abstract: Resize form controls when SIP state changes.
        '
        ' Input: sender = Object initiating call
        '        e = Calling arguments(None)
        '
        ' Return value: None.
        '
        '*********************************************************************************
        ' Fix SIP resizing problems with CE 5.0 and PPC 3.xx pocket pc.
        If g_Platform <> "WINCE" Then
            ' The panel is resized only on platforms other than WINCE with YScaling below 2.5. It
            ' uses 185 scaled units while SIP is enabled and 265 otherwise. For example, YScaling
            ' 2 gives heights of 370 and 530.
            If g_DeviceInfo.YScaling < 2.5 Then
                ' Mobile 5 PPC with big Popup Panel.
                If SIP.Enabled Then
                    PanelMain.Height = CInt(185 * g_DeviceInfo.YScaling)
                Else
                    PanelMain.Height = CInt(265 * g_DeviceInfo.YScaling)
                End If
            End If
        End If

    End Sub

    Private Sub btnFind_Click(sender As Object, e As EventArgs) Handles btnFind.Click
        '*********************************************************************************
        '
        ' Name: btnFind_Click (sub)
        '
        ' Abstract: DOS-like "Find" on search string using "Like *pattern*" technique.
        '
        ' Input: sender = Object initiating call
        '        e = Calling arguments(None)
        '
        ' Return value: None.
        '
        '*********************************************************************************
        Dim RowItr As ListViewItem
        ' Starting at -1 lets the first increment give 0, which matches the zero-based indexing of
        ' ListView1.Items.
        Dim RowNum As Integer = -1
        Dim Found As Boolean = False
        Dim ThisSearch As String
        Dim PatternMatch As String

        ThisSearch = txtToFind.Text
        If ThisSearch = "" Then
            Exit Sub
        End If
        ' Wrapping the text in asterisks turns Like into a contains test that ignores case.
        ' Characters such as ?, # and [ typed by the user still act as Like pattern characters,
        ' and a malformed bracket raises the ArgumentException handled below.
        PatternMatch = "*" & ThisSearch & "*"

        Dim ColCount As Integer                        ' # of columns
        Dim ColCtr As Integer

        '' Bugfix 4.16C: In case there's an error with SQL lookup.
        ColCount = ListView1.Columns.Count
        ' With no columns the column loop below would have nothing to index, so the search stops
        ' here.
        If ColCount = 0 Then
            ' Error - Exit...
            Exit Sub
        End If

        ShowWaitCursor()

        Try
            For Each RowItr In ListView1.Items
                RowNum += 1  ' Adjust row number by one to be zero based.
                ' Always ignore through good row.
                If ThisSearch = MatchText Then
                    ' Repeating the same search text resumes after the previous hit by skipping
                    ' rows up to MatchRow. For example, a hit at row 2 makes the next press start
                    ' at row 3. New text starts from row 0.
                    If RowNum <= MatchRow Then
                        Continue For
                    End If
                End If
                ' Match in first column.
                If RowItr.Text Like PatternMatch Then
                    ' Found is never reset inside the loop, but the loop exits as soon as it
                    ' becomes True, so it always refers to the current row.
                    Found = True
                End If
                ' Match in remaining columns.
                If ColCount > 1 And Not Found Then
                    ' .SubItem collection starts at "1" to match listview column index.
                    For ColCtr = 1 To Math.Min(ColCount, RowItr.SubItems.Count) - 1
                        If RowItr.SubItems(ColCtr).Text Like PatternMatch Then
                            Found = True
                            Exit For
                        End If
                    Next ColCtr
                End If
                If Found Then
                    MatchRow = RowNum
                    ListView1.Items(RowNum).Selected = False  ' All other rows...
                    ListView1.Items(RowNum).Selected = True
                    ListView1.EnsureVisible(RowNum)
                    ' Recording the text and the row makes the next Find with unchanged text
                    ' continue from this hit.
                    MatchText = ThisSearch
                    Exit For
                End If
            Next RowItr
        Catch ex As ArgumentException
            HideWaitCursor()
            MsgBox("'" & ThisSearch & "' is not a valid search pattern.", MsgBoxStyle.OkOnly, "Find")
            Exit Sub
        End Try
        HideWaitCursor()

        If Not Found Then
            ' A miss after an earlier hit on the same text means the rest of the list has been
            ' searched. Either way the state is reset, so the next press starts from the top.
            If MatchText = ThisSearch Then
                MsgBox("End of list.", MsgBoxStyle.OkOnly, "Find")
            Else
                MsgBox("'" & ThisSearch & "' not found.", MsgBoxStyle.OkOnly, "Find")
            End If
            ' Reset
            MatchRow = -1
            MatchText = ""
        End If

    End Sub

    ''' <summary>
    ''' Turns the selected ListView1 row into a name/value list, pairing each column header with
    ''' that row's cell, then swaps the z-order so the details cover the list. Unchecking only swaps
    ''' the z-order back.
    ''' </summary>
    Private Sub chkShowDetails_CheckStateChanged(sender As Object, e As EventArgs) Handles chkShowDetails.CheckStateChanged
        '*********************************************************************************
        '
        ' Name: chkShowDetails_CheckStateChanged (sub)
        '
        ' Abstract: Display details of selected row.
        '
        ' Input: sender = Object initiating call
        '        e = Calling arguments(None)
        '
        ' Return value: None.
        '
        '*********************************************************************************
        Dim ColCount As Integer                        ' # of columns
        Dim ColCtr As Integer
        Dim RowNum As Integer   ' .SelectedIndices collection is zero based.
        Dim oItem As ListViewItem
        If chkShowDetails.Checked Then
            ' Show details.
            With ListViewDetails
                .Items.Clear()
                ' With no row selected the loop body never runs, so the details grid is left empty
                ' but is still brought to the front.
                For Each RowNum In ListView1.SelectedIndices
                    '' Never more than 1 entry can be selected.
                    oItem = New ListViewItem
                    With oItem
                        .Text = ListView1.Columns(0).Text
                        .SubItems.Add(ListView1.Items(RowNum).Text)
                    End With
                    ListViewDetails.Items.Add(oItem)
                    ColCount = ListView1.Items(RowNum).SubItems.Count
                    ' Driven by the row's subitem count, where index 0 is the row text, so an
                    ' error row shows two entries. A pickface row, for example, pairs headers 1 to
                    ' 5 with cells 1 to 5.
                    For ColCtr = 1 To ColCount - 1
                        oItem = New ListViewItem
                        With oItem
                            .Text = ListView1.Columns(ColCtr).Text
                            .SubItems.Add(ListView1.Items(RowNum).SubItems(ColCtr).Text)
                        End With
                        ListViewDetails.Items.Add(oItem)
                    Next
                    Exit For ' Don't really need loop!!!
                Next
            End With
            ListView1.SendToBack()
            ListViewDetails.BringToFront()
        Else
            ' Hide Details.
            ListViewDetails.SendToBack()
            ListView1.BringToFront()
        End If

    End Sub

End Class
