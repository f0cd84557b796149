' Fills this shared popup form's list view with a numbered pick list: locations of a zone type,
' all grades, one client's grades, parameter codes, open pick lists or open POs. Each method
' records the calling form and focus control, then rebuilds the column headers only when
' m_CurrentPopup names a different popup; otherwise it just clears the rows. Rows come from a
' stored procedure or from an in-memory grade collection and are numbered from 1. A failure adds
' an error row instead of data. Every method then clears the selection state and both menu items
' before showing the form. Option Compare Text makes the popup key comparisons case-insensitive.
Option Compare Text

Imports System.Data.SqlClient

Partial Public Class frmPopup
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Runs rf3_get_zonetype_locations. The warehouse sent to the query comes from g_UserProfile,
	''' and InWarehouse only feeds the title.
	''' </summary>
	Public Sub PopupZonetypeLocations(ByVal sender As Object, ByRef InFocusControl As Control, ByVal InZoneType As String, ByVal InWarehouse As String)
		Dim oCmd As New SqlClient.SqlCommand
		Dim iRecords As Integer
		Dim oReader As SqlDataReader = Nothing
		Dim oSQLException As SqlException
		Dim oException As Exception

		m_CallingForm = sender
		m_FocusControl = InFocusControl

		modUI.ShowWaitCursor()

		' Headers are rebuilt only on a change of popup kind. Reopening the same popup keeps the
		' columns and drops only the old rows.
		If m_CurrentPopup <> "ZONETYPE_LOCATIONS" Then

			' Set current popup
			m_CurrentPopup = "ZONETYPE_LOCATIONS"

			With Me.ListView1
				.Columns.Clear()
				.Items.Clear()
				With .Columns
					.Add(LV_GridColumnHeader("#", -1))
					.Add(LV_GridColumnHeader("Location", -1))
				End With
			End With
		Else
			Me.ListView1.Items.Clear()
		End If

		Me.Text = "Locations"
		Me.lblTitle.Text = InZoneType & " locations in " & InWarehouse

		' Must run before ExecuteReader, since nothing else in this method gives the command a
		' connection.
		modSQL2K.TestConnection(oCmd)

		'Set the SqlCommand object properties

		'CommandType Enumeration (SQL Server section of ADO.NET)
		'http://msdn.microsoft.com/library/default.asp?url=/library/en-us/cpguide/html/cpconcommandtypeenumeration.asp

		oCmd.CommandType = CommandType.StoredProcedure

		oCmd.CommandText = "rf3_get_zonetype_locations"

		'Input Parameters (SQL Server section of ADO.NET)
		'http://msdn.microsoft.com/library/en-us/cpguide/html/cpconinputparameter.asp
		oCmd.Parameters.Add(New SqlClient.SqlParameter("@zone_type", InZoneType))
		oCmd.Parameters.Add(New SqlClient.SqlParameter("@warehouse", g_UserProfile.Warehouse))
		' The pattern is whatever the user has typed in the focused control, so an empty box sends
		' an empty pattern.
		oCmd.Parameters.Add(New SqlClient.SqlParameter("@location_pattern", InFocusControl.Text))
		'Return a stream of data from the database
		iRecords = 0
		' If the command fails to execute, one numbered error row is added and control jumps to
		' PopupExit. That skips reading and closing, since oReader is still Nothing. Any exception
		' that is not a SqlException is labelled "Timeout Error".
		Try
			oReader = oCmd.ExecuteReader()
		Catch oSQLException
			iRecords += 1
			Me.ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), ExceptionMessage("SQL Exception", oSQLException, oCmd)}))
			GoTo PopupExit
		Catch oException
			iRecords += 1
			Me.ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), ExceptionMessage("Timeout Error", oException, oCmd)}))
			GoTo PopupExit
		End Try

		' An error part way through reading adds an error row after the rows already added to the
		' list.
		Try
			'Write the data to the output window
			While oReader.Read()
				iRecords += 1
				' CStr on a DBNull location throws. The catch below turns that into a "Read Error"
				' row after the rows read so far.
				Me.ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), CStr(oReader!location)}))
			End While

		Catch oException
			iRecords += 1
			Me.ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), ExceptionMessage("Read Error", oException, oCmd)}))
		End Try

		' The reader is never Nothing here, because execute failures jump past this block. Only a
		' SqlException from Close is swallowed.
		Try
			oReader.Close()
		Catch oSQLException
			'Do nothing
		End Try

' Common exit for success and failure. It clears the result and flags and disables Select and both
' menu items, so nothing from an earlier popup carries over.
PopupExit:
		m_SelectedResult = ""
		m_Selected = False
		m_Deleted = False
		btnSelect.Enabled = False

		MenuItem1.Text = ""
		MenuItem1.Enabled = False
		MenuItem2.Text = ""
		MenuItem2.Enabled = False

		modUI.HideWaitCursor()

		' The form is shown even when its only row is an error message.
		BringToFront()
		Show()
	End Sub

	''' <summary>
	''' Makes no database call and lists every grade in clsGradeList.GradeList in the collection's
	''' own order.
	''' </summary>
	Public Sub PopupGrade(ByVal sender As Object, ByRef InFocusControl As Control)
		Dim oGrade As clsGrade
		Dim iItems As Integer

		m_CallingForm = sender
		m_FocusControl = InFocusControl

		modUI.ShowWaitCursor()

		If m_CurrentPopup <> "GRADE" Then

			' Set current popup
			m_CurrentPopup = "GRADE"

			Me.Text = "Grades List"
			Me.lblTitle.Text = "Grades List"

			With Me.ListView1
				.Columns.Clear()
				.Items.Clear()

				With .Columns
					.Add(LV_GridColumnHeader("#", -1))
					.Add(LV_GridColumnHeader("Grade", -1))
					.Add(LV_GridColumnHeader("Description", -1))
				End With

			End With
		Else
			Me.ListView1.Items.Clear()
		End If

		iItems = 0
		' An empty collection leaves the list without rows, but the form is still shown.
		For Each oGrade In clsGradeList.GradeList.Values
			iItems += 1

			Me.ListView1.Items.Add(New ListViewItem(New String() {CStr(iItems), oGrade.Grade, oGrade.Description}))
		Next

		m_SelectedResult = ""
		m_Selected = False
		m_Deleted = False
		btnSelect.Enabled = False

		MenuItem1.Text = ""
		MenuItem1.Enabled = False
		MenuItem2.Text = ""
		MenuItem2.Enabled = False

		modUI.HideWaitCursor()

		BringToFront()
		Show()
	End Sub

	''' <summary>
	''' Same as PopupGrade, but lists only the grades held on the given client's info, and the title
	''' names the client.
	''' </summary>
	Public Sub PopupClientGrades(ByVal sender As Object, ByRef InFocusControl As Control, ByRef InClientInfo As clsClientInfo)
		Dim oGrade As clsGrade
		Dim iItems As Integer

		m_CallingForm = sender
		m_FocusControl = InFocusControl

		modUI.ShowWaitCursor()

		' Headers and title are rebuilt when the popup kind changes or when the client differs
		' from the one remembered in m_CurrentClientGrade. For example, showing client A's grades
		' and then client B's rebuilds the view and retitles it "Client Grades (B)". Reopening for
		' A only refills the rows.
		If m_CurrentPopup <> "CLIENT_GRADES" Or (m_CurrentPopup = "CLIENT_GRADES" And m_CurrentClientGrade <> InClientInfo.Client) Then

			' Set current popup
			m_CurrentPopup = "CLIENT_GRADES"

			' Set current client grade popup...
			m_CurrentClientGrade = InClientInfo.Client

			Me.Text = "Client Grades"
			Me.lblTitle.Text = "Client Grades" & " (" & InClientInfo.Client & ")"

			With Me.ListView1
				.Columns.Clear()
				.Items.Clear()

				With .Columns
					.Add(LV_GridColumnHeader("#", -1))
					.Add(LV_GridColumnHeader("Grade", -1))
					.Add(LV_GridColumnHeader("Description", -1))
				End With

			End With
		Else
			Me.ListView1.Items.Clear()
		End If

		iItems = 0
		For Each oGrade In InClientInfo.GradeList.Values
			iItems += 1

			Me.ListView1.Items.Add(New ListViewItem(New String() {CStr(iItems), oGrade.Grade, oGrade.Description}))
		Next

		m_SelectedResult = ""
		m_Selected = False
		m_Deleted = False
		btnSelect.Enabled = False

		MenuItem1.Text = ""
		MenuItem1.Enabled = False
		MenuItem2.Text = ""
		MenuItem2.Enabled = False

		modUI.HideWaitCursor()

		BringToFront()
		Show()
	End Sub

	Public Sub PopupParameter(ByVal sender As Object, ByRef InFocusControl As Control, ByVal InReference As String)
		Dim oCmd As SqlClient.SqlCommand
		Dim iRecords As Integer
		Dim oReader As SqlDataReader = Nothing
		Dim sPopup As String
		' An empty reference gives the heading "UNKNOWN" and an empty field, which is passed to
		' the procedure as is.
		Dim sHeading As String = CStr(IIf(InReference = "", "UNKNOWN", InReference))
		Dim sDbField As String = CStr(IIf(InReference = "", "", InReference))
		Dim oSQLException As SqlException
		Dim oException As Exception
		Dim oLVI As ListViewItem

		' Special case the reference names
		Select Case UCase(InReference)
			Case "ITEM_CLASS"
				sHeading = "CLASS"
				sDbField = "ITEM_CLASS"
			Case "ITEM_SIZE"
				sHeading = "SIZE"
				sDbField = "ITEM_SIZE"
			Case "ITEM_COLOR"
				sHeading = "COLOR"
				sDbField = "COLOR"
			Case "COUNTRY_ORIGIN"
				sHeading = "COUNTRY"
				sDbField = "COUNTRY"
		End Select
		' The popup key is built from the raw reference, so each reference has its own column
		' layout and switching between references rebuilds the headers.
		sPopup = "PARAMETER_" & InReference

		m_CallingForm = sender
		m_FocusControl = InFocusControl

		modUI.ShowWaitCursor()

		' Under Option Compare Text, "PARAMETER_item_size" and "PARAMETER_ITEM_SIZE" count as the
		' same popup, so the headers are not rebuilt.
		If m_CurrentPopup <> sPopup Then

			' Set current client popup
			m_CurrentPopup = sPopup

			Me.Text = sHeading & " List"
			Me.lblTitle.Text = sHeading & " List"

			With Me.ListView1
				.Columns.Clear()
				.Items.Clear()

				With .Columns
					.Add(LV_GridColumnHeader("#", -1))
					.Add(LV_GridColumnHeader(sHeading, -1))
					.Add(LV_GridColumnHeader("Description", -1))
				End With

			End With

		Else
			Me.ListView1.Items.Clear()
		End If

		iRecords = 0

		oCmd = New SqlClient.SqlCommand

		modSQL2K.TestConnection(oCmd)

		'Set the SqlCommand object properties

		'CommandType Enumeration (SQL Server section of ADO.NET)
		'http://msdn.microsoft.com/library/default.asp?url=/library/en-us/cpguide/html/cpconcommandtypeenumeration.asp

		oCmd.CommandType = CommandType.StoredProcedure

		oCmd.CommandText = "rf3_wrapper_get_parameters"

		'Input Parameters (SQL Server section of ADO.NET)
		'http://msdn.microsoft.com/library/en-us/cpguide/html/cpconinputparameter.asp

		oCmd.Parameters.Add(New SqlClient.SqlParameter("@reference", sDbField))

		'Return a stream of data from the database
		Try
			oReader = oCmd.ExecuteReader()
		Catch oSQLException
			iRecords += 1
			Me.ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), ExceptionMessage("SQL Exception", oSQLException, oCmd)}))
			GoTo PopupExit
		Catch oException
			iRecords += 1
			Me.ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), ExceptionMessage("Timeout Error", oException, oCmd)}))
			GoTo PopupExit
		End Try

		Try
			'Write the data to the output window
			While oReader.Read()
				iRecords += 1
				oLVI = New ListViewItem
				With oLVI
					.Text = CStr(iRecords)
					' ToString turns a DBNull code or description into an empty cell instead of
					' throwing.
					.SubItems.Add(oReader!param_code.ToString)
					.SubItems.Add(oReader!param_desc.ToString)
				End With
				ListView1.Items.Add(oLVI)
			End While

		Catch oException
			iRecords += 1
			Me.ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), ExceptionMessage("Read Error", oException, oCmd)}))
		End Try

		Try
			oReader.Close()

		Catch oSQLException
			'Do nothing
		End Try

PopupExit:
		m_SelectedResult = ""
		m_Selected = False
		m_Deleted = False
		btnSelect.Enabled = False

		MenuItem1.Text = ""
		MenuItem1.Enabled = False
		MenuItem2.Text = ""
		MenuItem2.Enabled = False

		modUI.HideWaitCursor()

		BringToFront()
		Show()
	End Sub

	''' <summary>
	''' Unlike the other popups, this one records an error code and decides at the end whether to
	''' show the form at all. The optional client and operator default to empty strings, which are
	''' sent to the procedure unchanged.
	''' </summary>
	Public Sub PopupOpenPickLists(ByVal sender As Object, ByRef InFocusControl As Control, Optional ByVal InClient As String = "", Optional ByVal InUserID As String = "")
		Dim oCmd As SqlCommand
		Dim iRecords, iError As Integer
		Dim oReader As SqlDataReader = Nothing
		Dim oSQLException As SqlException
		Dim oException As Exception

		m_CallingForm = sender
		m_FocusControl = InFocusControl

		modUI.ShowWaitCursor()

		If m_CurrentPopup <> "OPEN_PICK_LISTS" Then

			' Set current client popup
			m_CurrentPopup = "OPEN_PICK_LISTS"

			Me.Text = "Open Pick Lists"
			Me.lblTitle.Text = "Open Pick Lists"

			With Me.ListView1
				.Columns.Clear()
				.Items.Clear()

				With .Columns
					.Add(LV_GridColumnHeader("#", -1))
					.Add(LV_GridColumnHeader("WO #", -1))
					.Add(LV_GridColumnHeader("SO #", -1))
					.Add(LV_GridColumnHeader("Ref #", -1))
					.Add(LV_GridColumnHeader("Cust", -1))
					.Add(LV_GridColumnHeader("Cust Name", -1))
					.Add(LV_GridColumnHeader("Dlvr", -1))
					.Add(LV_GridColumnHeader("Dlvr Name", -1))
					.Add(LV_GridColumnHeader("Dlvr Date", -1))
					.Add(LV_GridColumnHeader("Loc From", -1))
					.Add(LV_GridColumnHeader("Pick By Date", -1))
					.Add(LV_GridColumnHeader("Route", -1))
					.Add(LV_GridColumnHeader("Assigned To", -1))
				End With

			End With

		Else
			Me.ListView1.Items.Clear()
		End If

		oCmd = New SqlCommand

		modSQL2K.TestConnection(oCmd)

		'Set the SqlCommand object properties

		'CommandType Enumeration (SQL Server section of ADO.NET)
		'http://msdn.microsoft.com/library/default.asp?url=/library/en-us/cpguide/html/cpconcommandtypeenumeration.asp

		oCmd.CommandType = CommandType.StoredProcedure

		oCmd.CommandText = "rf3_pick_get_pending_pick_order_nos"

		'Input Parameters (SQL Server section of ADO.NET)
		'http://msdn.microsoft.com/library/en-us/cpguide/html/cpconinputparameter.asp

		oCmd.Parameters.Add(New SqlClient.SqlParameter("@client", InClient))
		oCmd.Parameters.Add(New SqlClient.SqlParameter("@operator", InUserID))

		iError = 0
		iRecords = 0

		'Return a stream of data from the database
		Try
			oReader = oCmd.ExecuteReader()
		Catch oSQLException
			' Only the sign of iError is tested later: -2 marks a SqlException on execute and -1
			' any other failure.
			iError = -2
			iRecords += 1
			ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), ExceptionMessage("SQL Exception", oSQLException, oCmd)}))
			GoTo PopupExit
		Catch oException
			iError = -1
			iRecords += 1
			ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), ExceptionMessage("Timeout Error", oException, oCmd)}))
			GoTo PopupExit
		End Try

		Try
			'Write the data to the output window
			Dim oLVI As ListViewItem
			While oReader.Read()
				iRecords += 1
				oLVI = New ListViewItem
				With oLVI
					.Text = CStr(iRecords)
					.SubItems.Add(oReader!wo_no.ToString)
					.SubItems.Add(oReader!so_no.ToString)
					.SubItems.Add(oReader!ref_no.ToString)
					.SubItems.Add(oReader!customer_no.ToString)
					.SubItems.Add(oReader!customer_name.ToString)
					.SubItems.Add(oReader!deliver_no.ToString)
					.SubItems.Add(oReader!deliver_name.ToString)
					' Both dates are formatted with the user's date format through TextDate, while
					' every other column is plain ToString.
					.SubItems.Add(TextDate(oReader!deliver_date, g_UserProfile.DateFormat))
					.SubItems.Add(oReader!location_from.ToString)
					.SubItems.Add(TextDate(oReader!pick_by_date, g_UserProfile.DateFormat))
					.SubItems.Add(oReader!route.ToString)
					.SubItems.Add(oReader!assigned_to.ToString)
				End With
				ListView1.Items.Add(oLVI)
			End While

		Catch oException
			' A read failure adds no row. Rows already read stay in the list, but the negative
			' iError stops the form from being shown.
			iError = -1
		End Try

		Try
			oReader.Close()

		Catch oSQLException
			'Do nothing
		End Try

PopupExit:
		m_SelectedResult = ""
		m_Selected = False
		m_Deleted = False
		btnSelect.Enabled = False

		MenuItem1.Text = ""
		MenuItem1.Enabled = False
		MenuItem2.Text = ""
		MenuItem2.Enabled = False

		modUI.HideWaitCursor()

		' With no rows, the user gets a "no pending pick tasks" message naming
		' g_UserProfile.UserID rather than InUserID. An execute failure always leaves its error
		' row, so it lands in the ElseIf branch. For example, a read that fails after 3 rows gives
		' a count of 3 and iError of -1, so "System Error" is shown and the form stays hidden. The
		' result and flags are cleared again in both error branches.
		If ListView1.Items.Count = 0 Then
			Call modSound.Sound_Error()
			modUI.ErrorMsgBox("There are no pending pick tasks for " & g_UserProfile.UserID & ".", Me.Text)
			m_Selected = False
			m_Deleted = False
			m_SelectedResult = ""
		ElseIf iError < 0 Then
			Call modSound.Sound_Error()
			modUI.ErrorMsgBox("System Error encountered.", Me.Text)
			m_Selected = False
			m_Deleted = False
			m_SelectedResult = ""
		Else
			BringToFront()
			Show()
		End If
	End Sub

	''' <summary>
	''' Lists the open POs returned by rf_get_open_pos for the given client, which defaults to an
	''' empty string.
	''' </summary>
	Public Sub PopupOpenPOs(ByVal sender As Object, ByVal InFocusControl As Control, Optional ByVal InClient As String = "")
		Dim oCmd As SqlCommand
		Dim iRecords As Integer
		Dim oReader As SqlDataReader = Nothing
		Dim oSQLException As SqlException
		Dim oException As Exception

		m_CallingForm = sender
		m_FocusControl = InFocusControl

		modUI.ShowWaitCursor()

		If m_CurrentPopup <> "OPEN_POS" Then

			' Set current client popup
			m_CurrentPopup = "OPEN_POS"

			Me.Text = "Open POs"
			Me.lblTitle.Text = "Open POs"

			With Me.ListView1
				.Columns.Clear()
				.Items.Clear()

				With .Columns
					.Add(LV_GridColumnHeader("#", -1))
					.Add(LV_GridColumnHeader("PO #", -1))
					.Add(LV_GridColumnHeader("Doc Ref #", -1))
					.Add(LV_GridColumnHeader("Status", -1))
					.Add(LV_GridColumnHeader("Supplier", -1))
					.Add(LV_GridColumnHeader("Delivery Date", -1))
				End With

			End With

		Else
			Me.ListView1.Items.Clear()
		End If

		oCmd = New SqlCommand

		modSQL2K.TestConnection(oCmd)

		'Set the SqlCommand object properties

		'CommandType Enumeration (SQL Server section of ADO.NET)
		'http://msdn.microsoft.com/library/default.asp?url=/library/en-us/cpguide/html/cpconcommandtypeenumeration.asp

		oCmd.CommandType = CommandType.StoredProcedure

		oCmd.CommandText = "rf_get_open_pos"

		'Input Parameters (SQL Server section of ADO.NET)
		'http://msdn.microsoft.com/library/en-us/cpguide/html/cpconinputparameter.asp

		oCmd.Parameters.Add(New SqlClient.SqlParameter("@client", InClient))

		iRecords = 0

		'Return a stream of data from the database
		Try
			oReader = oCmd.ExecuteReader()
		Catch oSQLException
			iRecords += 1
			ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), ExceptionMessage("SQL Exception", oSQLException, oCmd)}))
			GoTo PopupExit
		Catch oException
			iRecords += 1
			ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), ExceptionMessage("Timeout Error", oException, oCmd)}))
			GoTo PopupExit
		End Try

		Try
			'Write the data to the output window
			Dim oLVI As ListViewItem
			While oReader.Read()
				iRecords += 1
				oLVI = New ListViewItem
				With oLVI
					.Text = CStr(iRecords)
					.SubItems.Add(oReader!order_no.ToString)
					.SubItems.Add(oReader!reference_no.ToString)
					.SubItems.Add(oReader!status.ToString)
					.SubItems.Add(oReader!supplier.ToString)
					' The requested delivery date goes through ToString rather than TextDate, so
					' it does not follow the user's date format.
					.SubItems.Add(oReader!req_delivery.ToString)
				End With
				ListView1.Items.Add(oLVI)
			End While

		Catch oException
			iRecords += 1
			ListView1.Items.Add(New ListViewItem(New String() {CStr(iRecords), ExceptionMessage("Read Error", oException, oCmd)}))
		End Try

		Try
			oReader.Close()

		Catch oSQLException
			'Do nothing
		End Try

PopupExit:
		m_SelectedResult = ""
		' In this file, only this popup also clears the second result field.
		m_SelectedResult2 = ""
		m_Selected = False
		m_Deleted = False
		btnSelect.Enabled = False

		MenuItem1.Text = ""
		MenuItem1.Enabled = False
		MenuItem2.Text = ""
		MenuItem2.Enabled = False

		modUI.HideWaitCursor()

		BringToFront()
		Show()
	End Sub
End Class
