' Fills one shared ListView popup with one of four lookup lists and then shows the form: a
' client's customers, saved database connections, open loads or open receipts. Each Popup method
' follows the same path: it records the calling form and focus control, rebuilds the column
' headers only when the popup kind differs from m_CurrentPopup (otherwise it just clears the
' rows), runs a query, adds one row per record, and falls through to SkipRead. SkipRead clears the
' selection state and disables Select and the menu items. Query and read failures become message
' rows in the list rather than thrown exceptions. Option Compare Text makes every string
' comparison here case-insensitive, including popup kinds, receipt types and warehouse filters.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class frmPopup
	Inherits System.Windows.Forms.Form

	Public Sub PopupCustomer(ByVal InCallingForm As Object, _
							 ByVal InClientControl As System.Windows.Forms.Control, _
							 ByVal InCustomerControl As System.Windows.Forms.Control, _
							 ByRef InFocusControl As System.Windows.Forms.Control, _
							 ByVal InUserID As String)
        ' The caller and focus control go into form fields, so each popup call replaces whatever
        ' an earlier call recorded.
        m_CallingForm = InCallingForm
        m_FocusControl = InFocusControl

		Call ShowWaitCursor()

		' set columns
		If m_CurrentPopup <> "CUSTOMER" Then

			With ListView1
				' create columns
				m_CurrentPopup = "CUSTOMER"

				.Columns.Clear()
				.Items.Clear()

				With .Columns
					' These are thirteen headers, matching the thirteen values each item gets
					' below: the row number as the item text plus twelve subitems in the same
					' order.
					.Add(LV_GridColumnHeader("#", -1, ""))
					.Add(LV_GridColumnHeader("Customer", -1, ""))
					.Add(LV_GridColumnHeader("Customer Name", -1, ""))
                    .Add(LV_GridColumnHeader("Contact Person", -1, ""))
                    .Add(LV_GridColumnHeader("Address 1", -1, ""))
                    .Add(LV_GridColumnHeader("Address 2", -1, ""))
                    .Add(LV_GridColumnHeader("Address 3", -1, ""))
                    .Add(LV_GridColumnHeader("Town", -1, ""))
                    .Add(LV_GridColumnHeader("State", -1, ""))
                    .Add(LV_GridColumnHeader("Country", -1, ""))
                    .Add(LV_GridColumnHeader("Postcode", -1, ""))
                    .Add(LV_GridColumnHeader("Phone", -1, ""))
                    .Add(LV_GridColumnHeader("Fax", -1, ""))
                End With
			End With

		Else

			' clear columns
			With ListView1
				.Items.Clear()
			End With

		End If

		' With client text ABC the title reads Customers for "ABC" client, with Chr(34) supplying
		' the quote marks.
		Me.Text = "Customers for " & Chr(34) & InClientControl.Text & Chr(34) & " client"
		lblTitle.Text = "Customers List"

		' Nothing here gives objCMD a connection, so ExecuteReader depends on TestConnection
		' having been called with it first; keep that order.
		Dim objCMD As New SqlClient.SqlCommand
		Dim dtrData As SqlClient.SqlDataReader = Nothing

		' test connection
		Call TestConnection(objCMD)

		With objCMD

			.CommandType = CommandType.StoredProcedure
			.CommandText = "rf3_get_client_customers"

			.Parameters.Add(New SqlClient.SqlParameter("@client", InClientControl.Text))
			.Parameters.Add(New SqlClient.SqlParameter("@operator", InUserID))
			.Parameters.Add(New SqlClient.SqlParameter("@customer_pattern", InCustomerControl.Text))

			' iRowCount numbers the rows shown, and an error row takes the next number, so a
			' failure after three records appears as row 4.
			Dim iRowCount As Integer = 0

			Try
				' If ExecuteReader throws, one numbered error row is added and GoTo SkipRead jumps
				' past the read loop and the Close, leaving dtrData as Nothing.
				dtrData = .ExecuteReader()
			Catch SQLex As SqlClient.SqlException
                iRowCount += 1
                ListView1.Items.Add(New ListViewItem(New String() {CStr(iRowCount), ExceptionMessage("SQL Exception", SQLex, objCMD)}))
                GoTo SkipRead
            Catch ex As Exception
                ' Any failure that is not a SqlException is shown under the Timeout Error label,
                ' whatever its cause.
                iRowCount += 1
                ListView1.Items.Add(New ListViewItem(New String() {CStr(iRowCount), ExceptionMessage("Timeout Error", ex, objCMD)}))
                GoTo SkipRead
            End Try

            ' An error while reading ends the loop with an error row after the rows added so far.
            Try
				Do While dtrData.Read
					iRowCount += 1

					Dim itmX As New ListViewItem

					With itmX
						.Text = iRowCount.ToString
                        ' Each value goes through ToString, so a database null shows as an empty
                        ' cell rather than failing.
                        .SubItems.Add(dtrData("customer").ToString)
                        .SubItems.Add(dtrData("customer_name").ToString)
                        .SubItems.Add(dtrData("contact_person").ToString)
                        .SubItems.Add(dtrData("street").ToString)
                        .SubItems.Add(dtrData("building").ToString)
                        .SubItems.Add(dtrData("street3").ToString)
                        .SubItems.Add(dtrData("town").ToString)
                        .SubItems.Add(dtrData("state").ToString)
                        .SubItems.Add(dtrData("country").ToString)
                        .SubItems.Add(dtrData("post_code").ToString)
                        .SubItems.Add(dtrData("phone").ToString)
                        .SubItems.Add(dtrData("fax").ToString)
					End With

					ListView1.Items.Add(itmX)

				Loop
			Catch ex As Exception
				iRowCount += 1
				ListView1.Items.Add(New ListViewItem(New String() {CStr(iRowCount), ExceptionMessage("Read Error", ex, objCMD)}))
			End Try

			' Only a SqlException from Close is swallowed; any other exception from Close
			' propagates out of this method.
			Try
                dtrData.Close()
			Catch SQLex As SqlClient.SqlException
				' do nothing
			End Try

		End With

' Both a normal read and the GoTo reach this point, so selection state and buttons are reset even
' when the query failed. Nothing counts as selected or deleted, and Select starts disabled.
SkipRead:
        m_SelectedResult = ""
        m_Selected = False
        m_Deleted = False

        btnSelect.Enabled = False
        MenuItem1.Text = ""
        MenuItem1.Enabled = False
        MenuItem2.Text = ""
        MenuItem2.Enabled = False

        Call HideWaitCursor()

		' Show is modeless, so this method returns at once without waiting for the user to pick a
		' row.
		Me.BringToFront()
		Me.Show()

	End Sub

	''' <summary>
	''' Lists saved connections from the local SQL Server Compact database in g_CEDB rather than
	''' from SQL Server, so there is no TestConnection call and no stored procedure.
	''' </summary>
	Public Sub PopupDBConnections(ByVal sender As Object, _
								  ByRef InFocusControl As System.Windows.Forms.Control)
        m_CallingForm = sender
        m_FocusControl = InFocusControl

		Call ShowWaitCursor()

		' set columns
		If m_CurrentPopup <> "DB_CONNECTION" Then

			' create columns
			m_CurrentPopup = "DB_CONNECTION"

			' Unlike the other popups, the titles are set only when the layout is rebuilt, because
			' they never vary for this list.
			Me.Text = "DB Connections" ' set popup title
			lblTitle.Text = "DB Connections" ' set screen title

			' set columns
			With ListView1
				' clear columns
				.Columns.Clear()
				.Items.Clear()

				With .Columns
					' The # column holds row_id rather than a running count, so each item's text
					' identifies its table row.
					.Add(LV_GridColumnHeader("#", 0, ""))
					.Add(LV_GridColumnHeader("SQL Server", -1, ""))
					.Add(LV_GridColumnHeader("Database", -1, ""))
                    .Add(LV_GridColumnHeader("User ID", -1, ""))
                    .Add(LV_GridColumnHeader("Password", 0, ""))
                    .Add(LV_GridColumnHeader("TCP Port", -1, ""))
                    .Add(LV_GridColumnHeader("Timeout", -1, ""))
                End With
			End With

		Else

			' clear columns
			With ListView1
				.Items.Clear()
			End With

		End If

		Dim objCMD As SqlServerCe.SqlCeCommand
		Dim dtrData As SqlServerCe.SqlCeDataReader = Nothing

		' The shared connection is opened only if closed; an already open one is reused, and
		' nothing here closes it afterwards.
		objCMD = g_CEDB.Connection.CreateCommand
		If objCMD.Connection.State = ConnectionState.Closed Then
			objCMD.Connection.Open()
		End If

		With objCMD

			' Ordering by server, database and user keeps the entries for one server together and
			' sorted within it.
			.CommandText = "select row_id, db_server, db_database, db_user_id, db_pwd_encrypted, db_tcp_port, db_connect_timeout " & _
						   " from ce_db_connection order by db_server, db_database, db_user_id"

			Try
				dtrData = .ExecuteReader()
			Catch SQLex As SqlServerCe.SqlCeException
				' Error rows here have an empty # cell because this list keeps no row counter.
				ListView1.Items.Add(New ListViewItem(New String() {"", ExceptionMessage("SQL Exception", SQLex)}))
				GoTo SkipRead
			Catch ex As Exception
				ListView1.Items.Add(New ListViewItem(New String() {"", ExceptionMessage("Timeout Error", ex)}))
				GoTo SkipRead
			End Try

			' Same partial-read rule as the customer list: rows read before an error stay shown, then
			' an error row.
			Try
				Do While dtrData.Read

					Dim ItmX As New ListViewItem

					With ItmX
						.Text = dtrData("row_id").ToString
						.SubItems.Add(dtrData("db_server").ToString)
						.SubItems.Add(dtrData("db_database").ToString)
						.SubItems.Add(dtrData("db_user_id").ToString)
						' Values are added in header order, so the encrypted password lands under
						' Password, followed by the port and the timeout.
						.SubItems.Add(dtrData("db_pwd_encrypted").ToString)
						.SubItems.Add(dtrData("db_tcp_port").ToString)
						.SubItems.Add(dtrData("db_connect_timeout").ToString)
					End With

					ListView1.Items.Add(ItmX)

				Loop
			Catch ex As Exception
				ListView1.Items.Add(New ListViewItem(New String() {"", ExceptionMessage("Read Error", ex)}))
			End Try

			Try
				dtrData.Close()
			Catch SQLex As SqlClient.SqlException
				' do nothing
			End Try

		End With

' All seven result fields are cleared here, more than in the other popups.
SkipRead:
        m_SelectedResult = ""
        m_SelectedResult2 = ""
        m_SelectedResult3 = ""
        m_SelectedResult4 = ""
        m_SelectedResult5 = ""
        m_SelectedResult6 = ""
        m_SelectedResult7 = ""

        m_Selected = False
        m_Deleted = False

        btnSelect.Enabled = False
        ' MenuItem1 is labelled Delete for this list but starts disabled like the others.
        MenuItem1.Text = "Delete"
        MenuItem1.Enabled = False
        MenuItem2.Text = ""
        MenuItem2.Enabled = False

        Call HideWaitCursor()

		Me.BringToFront()
		Me.Show()

	End Sub

	''' <summary>
	''' Lists open loads through a stored procedure that gets no parameters; rows are filtered
	''' against g_UserProfile.Warehouse while reading.
	''' </summary>
	Public Sub PopupOpenLoadSummary(ByVal sender As Object, _
									ByRef InFocusControl As System.Windows.Forms.Control, _
									Optional ByVal InWarehouse As String = "")
        m_CallingForm = sender
        m_FocusControl = InFocusControl

		Call ShowWaitCursor()

		' set columns
		If m_CurrentPopup <> "OPEN_LOAD_SUMMARY" Then
			m_CurrentPopup = "OPEN_LOAD_SUMMARY"

			' create columns
			With ListView1

				.Columns.Clear()
				.Items.Clear()

				With .Columns
					.Add(LV_GridColumnHeader("#", -1, ""))
					.Add(LV_GridColumnHeader("Load Ref #", -1, ""))
					.Add(LV_GridColumnHeader("Load Date", -1, ""))
					.Add(LV_GridColumnHeader("Status", -1, ""))
					.Add(LV_GridColumnHeader("Warehouse", -1, ""))
					.Add(LV_GridColumnHeader("Route", -1, ""))
					.Add(LV_GridColumnHeader("Carrier", -1, ""))
					.Add(LV_GridColumnHeader("Trucker", -1, ""))
					.Add(LV_GridColumnHeader("Vehicle", -1, ""))
					.Add(LV_GridColumnHeader("Driver", -1, ""))
					.Add(LV_GridColumnHeader("Trip Type", -1, ""))
				End With

			End With

		Else

			' clear columns
			With ListView1
				.Items.Clear()
			End With

		End If

		' The title always names g_UserProfile.Warehouse, the same value the rows are filtered
		' against below.
		Me.Text = "Open Load Reference - " & g_UserProfile.Warehouse ' set popup title
		lblTitle.Text = "" ' set screen title

		Dim objCMD As New SqlClient.SqlCommand
		Dim dtrData As SqlClient.SqlDataReader = Nothing

		' test connection
		Call TestConnection(objCMD)

		With objCMD

			.CommandType = CommandType.StoredProcedure
			.CommandText = "rf3_despatch_get_open_load_summary"

			Dim iRowCount As Integer = 0

			Try
				dtrData = .ExecuteReader()
			Catch SQLex As SqlClient.SqlException
                iRowCount += 1
                ListView1.Items.Add(New ListViewItem(New String() {CStr(iRowCount), ExceptionMessage("SQL Exception", SQLex, objCMD)}))
                GoTo SkipRead
            Catch ex As Exception
                iRowCount += 1
                ListView1.Items.Add(New ListViewItem(New String() {CStr(iRowCount), ExceptionMessage("Timeout Error", ex, objCMD)}))
                GoTo SkipRead
            End Try

            Try
				Do While dtrData.Read

					' load readerdata
					If dtrData("warehouse").ToString = g_UserProfile.Warehouse Then
						iRowCount += 1

						Dim ItmX As New ListViewItem

						With ItmX
                            .Text = CType(iRowCount, String)
                            .SubItems.Add(dtrData("load_summary").ToString)
                            .SubItems.Add(dtrData("load_date").ToString)
                            .SubItems.Add(dtrData("status").ToString)
                            .SubItems.Add(dtrData("warehouse").ToString)
                            .SubItems.Add(dtrData("route").ToString)
                            .SubItems.Add(dtrData("carrier").ToString)
                            .SubItems.Add(dtrData("trucker").ToString)
                            .SubItems.Add(dtrData("vehicle").ToString)
                            .SubItems.Add(dtrData("driver").ToString)
                            .SubItems.Add(dtrData("trip_type").ToString)
                        End With

						ListView1.Items.Add(ItmX)

					End If

				Loop
			Catch ex As Exception
				iRowCount += 1
				ListView1.Items.Add(New ListViewItem(New String() {CStr(iRowCount), ExceptionMessage("Read Error", ex, objCMD)}))
			End Try

			Try
                dtrData.Close()
			Catch SQLex As SqlClient.SqlException
				' do nothing
			End Try

		End With

SkipRead:
        m_SelectedResult = ""
        m_SelectedResult2 = ""
        m_SelectedResult3 = ""
        m_Selected = False
        m_Deleted = False

        btnSelect.Enabled = False
        MenuItem1.Text = ""
        MenuItem1.Enabled = False
        MenuItem2.Text = ""
        MenuItem2.Enabled = False

        Call HideWaitCursor()

		Me.BringToFront()
		Me.Show()

	End Sub
	''' <summary>
	''' Lists open receipts through a stored procedure given client, receipt number and type, then
	''' keeps only rows for the user's warehouse, as the load summary does.
	''' </summary>
	Public Sub PopupOpenReceipts(ByVal sender As Object, _
								 ByRef InFocusControl As System.Windows.Forms.Control, _
								 Optional ByVal InClient As String = "", _
								 Optional ByVal InReceiptNo As String = "", _
								 Optional ByVal InReceiptType As String = "")
		' Any receipt type other than NORMAL, RETURNS or empty becomes empty before it reaches the
		' title and @receipt_type. The check ignores case, so normal passes and keeps its own
		' casing.
		If InReceiptType <> "NORMAL" And InReceiptType <> "RETURNS" And InReceiptType <> "" Then InReceiptType = ""

        m_CallingForm = sender
        m_FocusControl = InFocusControl

		Call ShowWaitCursor()

		' set columns
		If m_CurrentPopup <> "OPEN_RECEIPTS" Then
			m_CurrentPopup = "OPEN_RECEIPTS"

			' create columns
			With ListView1

				.Columns.Clear()
				.Items.Clear()

				With .Columns
					.Add(LV_GridColumnHeader("#", -1, ""))
					.Add(LV_GridColumnHeader("Rcpt #", -1, ""))

					' special handling for selected clients
					Select Case Split(InClient, "-")(0).ToString
						Case "BRINETO", "MIDEREL"
							.Add(LV_GridColumnHeader("PO #", -2, ""))
						Case Else
							.Add(LV_GridColumnHeader("PO #", -1, ""))
					End Select

					.Add(LV_GridColumnHeader("Doc Ref #", -1, ""))
					.Add(LV_GridColumnHeader("Status", -1, ""))
					.Add(LV_GridColumnHeader("Rcpt Type", -1, ""))
					.Add(LV_GridColumnHeader("Warehouse", -1, ""))
					.Add(LV_GridColumnHeader("Station", -1, ""))
					.Add(LV_GridColumnHeader("Rcpt Date", -1, ""))
					.Add(LV_GridColumnHeader("Supplier", -1, ""))
					.Add(LV_GridColumnHeader("ASN Flag", -1, ""))
				End With

			End With

		Else

			' clear columns
			With ListView1
				.Items.Clear()
			End With

		End If

		Me.Text = "Open Receipts - " & g_UserProfile.Warehouse ' set popup title
		' With an empty receipt type the screen title begins with a space, as in " Open Receipts -
		' W1".
		lblTitle.Text = InReceiptType & " Open Receipts - " & g_UserProfile.Warehouse ' set screen title

		Dim objCMD As New SqlClient.SqlCommand
		Dim dtrData As SqlClient.SqlDataReader = Nothing

		' test connection
		Call TestConnection(objCMD)

		With objCMD

			.CommandType = CommandType.StoredProcedure
			.CommandText = "rf3_receipt_get_open_receipts"
			.Parameters.Add(New SqlClient.SqlParameter("@client", InClient))
			.Parameters.Add(New SqlClient.SqlParameter("@receipt_no", InReceiptNo))
			.Parameters.Add(New SqlClient.SqlParameter("@receipt_type", InReceiptType))

			Dim iRowCount As Integer = 0

			Try
				dtrData = .ExecuteReader()
			Catch SQLex As SqlClient.SqlException
                iRowCount += 1
                ListView1.Items.Add(New ListViewItem(New String() {CStr(iRowCount), ExceptionMessage("SQL Exception", SQLex, objCMD)}))
                GoTo SkipRead
            Catch ex As Exception
                iRowCount += 1
                ListView1.Items.Add(New ListViewItem(New String() {CStr(iRowCount), ExceptionMessage("Timeout Error", ex, objCMD)}))
                GoTo SkipRead
            End Try

            Try
				Do While dtrData.Read

					' load readerdata
					If dtrData("warehouse").ToString = g_UserProfile.Warehouse Then
						iRowCount += 1

						Dim ItmX As New ListViewItem

						With ItmX
                            .Text = CType(iRowCount, String)
                            .SubItems.Add(dtrData("receipt_no").ToString)
                            .SubItems.Add(dtrData("client_po_no").ToString)
                            .SubItems.Add(dtrData("receipt_ref_no").ToString)
                            .SubItems.Add(dtrData("status").ToString)
                            .SubItems.Add(dtrData("receipt_type").ToString)
                            .SubItems.Add(dtrData("warehouse").ToString)
                            .SubItems.Add(dtrData("receipt_station").ToString)
                            .SubItems.Add(dtrData("receipt_date").ToString)
                            .SubItems.Add(dtrData("supplier").ToString)
                            .SubItems.Add(dtrData("asn_flag").ToString)
                        End With

						ListView1.Items.Add(ItmX)

					End If

				Loop
			Catch ex As Exception
				iRowCount += 1
				ListView1.Items.Add(New ListViewItem(New String() {CStr(iRowCount), ExceptionMessage("Read Error", ex, objCMD)}))
			End Try

			Try
                dtrData.Close()
			Catch SQLex As SqlClient.SqlException
				' do nothing
			End Try

		End With

' Only the first three result fields are cleared here, as in the load summary.
SkipRead:
        m_SelectedResult = ""
        m_SelectedResult2 = ""
        m_SelectedResult3 = ""
        m_Selected = False
        m_Deleted = False

        btnSelect.Enabled = False
        MenuItem1.Text = ""
        MenuItem1.Enabled = False
        MenuItem2.Text = ""
        MenuItem2.Enabled = False

        Call HideWaitCursor()

		Me.BringToFront()
		Me.Show()

	End Sub

End Class
