Option Compare Text

Imports System.Data.SqlClient
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPopup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Owns the components created with it, such as SIP, and is disposed by Dispose when disposing
    ''' is True.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents btnFind As CSButton
    Friend WithEvents txtToFind As UpperCaseTextBox
    Friend WithEvents btnSelect As CSButton
    Friend WithEvents btnCancel As CSButton
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents chkShowDetails As System.Windows.Forms.CheckBox
    Friend WithEvents ListViewDetails As System.Windows.Forms.ListView
    Friend WithEvents lblTitle As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem

    Private m_Initialised As Boolean = True
    ''' <summary>
    ''' Names the list the ListView1 columns were last built for. It starts empty, so the first
    ''' PopupClient call always builds the column headers.
    ''' </summary>
    Private m_CurrentPopup As String = ""
    ''' <summary>
    ''' Read through SelectedResult. PopupClient clears it to an empty string before showing the
    ''' form.
    ''' </summary>
    Private m_SelectedResult As String = ""
    Private m_SelectedResult2 As String = ""
    Private m_SelectedResult3 As String = ""
    Private m_SelectedResult4 As String = ""
    Private m_SelectedResult5 As String = ""
    Private m_SelectedResult6 As String = ""
    Private m_SelectedResult7 As String = ""
    ''' <summary>
    ''' Until PopupClient runs, IsSelected reads True.
    ''' </summary>
    Private m_Selected As Boolean = True
    ''' <summary>
    ''' Read through IsDeleted. PopupClient resets it to False on each call.
    ''' </summary>
    Private m_Deleted As Boolean = False
    ''' <summary>
    ''' Set by PopupClient from its InCallingForm argument.
    ''' </summary>
    Private m_CallingForm As Form
    Private m_FocusControl As Control
    Private m_OptionalControl2 As Control
    ''' <summary>
    ''' Set only through the write-only ForceCloseForm property, so callers cannot read it back.
    ''' </summary>
    Private m_ForceCloseForm As Boolean = False
    Private MatchText As String = ""
    Private MatchRow As Integer = -1
    Private m_CurrentClientGrade As String = ""

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The field initialisers above run before InitializeComponent. m_Selected therefore reads True
    ''' and m_CurrentPopup reads empty until PopupClient runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' MyBase.Dispose runs whether or not disposing is True. The components container is released
    ''' only on an explicit dispose.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.ListViewDetails = New System.Windows.Forms.ListView
        Me.chkShowDetails = New System.Windows.Forms.CheckBox
        Me.btnFind = New WMS_RF3_ControlLibrary.CSButton
        Me.txtToFind = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnSelect = New WMS_RF3_ControlLibrary.CSButton
        Me.btnCancel = New WMS_RF3_ControlLibrary.CSButton
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.PanelA = New System.Windows.Forms.Panel
        Me.PanelB = New System.Windows.Forms.Panel
        Me.lblTitle = New WMS_RF3_ControlLibrary.CSLabel
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.PanelMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'SIP
        '
        '
        'PanelMain
        '
        Me.PanelMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PanelMain.Controls.Add(Me.ListViewDetails)
        Me.PanelMain.Controls.Add(Me.chkShowDetails)
        Me.PanelMain.Controls.Add(Me.btnFind)
        Me.PanelMain.Controls.Add(Me.txtToFind)
        Me.PanelMain.Controls.Add(Me.btnSelect)
        Me.PanelMain.Controls.Add(Me.btnCancel)
        Me.PanelMain.Controls.Add(Me.ListView1)
        Me.PanelMain.Controls.Add(Me.PanelA)
        Me.PanelMain.Controls.Add(Me.PanelB)
        Me.PanelMain.Controls.Add(Me.lblTitle)
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(240, 268)
        '
        'ListViewDetails
        '
        Me.ListViewDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListViewDetails.BackColor = System.Drawing.SystemColors.Info
        Me.ListViewDetails.Location = New System.Drawing.Point(0, 27)
        Me.ListViewDetails.Name = "ListViewDetails"
        Me.ListViewDetails.Size = New System.Drawing.Size(240, 205)
        Me.ListViewDetails.TabIndex = 17
        '
        'chkShowDetails
        '
        Me.chkShowDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowDetails.Location = New System.Drawing.Point(190, 4)
        Me.chkShowDetails.Name = "chkShowDetails"
        Me.chkShowDetails.Size = New System.Drawing.Size(47, 20)
        Me.chkShowDetails.TabIndex = 14
        Me.chkShowDetails.Text = "Det"
        '
        'btnFind
        '
        Me.btnFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnFind.HelpCaption = Nothing
        Me.btnFind.HelpURL = Nothing
        Me.btnFind.Location = New System.Drawing.Point(140, 239)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(20, 20)
        Me.btnFind.TabIndex = 11
        Me.btnFind.Text = "?"
        '
        'txtToFind
        '
        Me.txtToFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtToFind.EscCodeEnabled = False
        Me.txtToFind.HelpCaption = Nothing
        Me.txtToFind.HelpURL = Nothing
        Me.txtToFind.Location = New System.Drawing.Point(59, 239)
        Me.txtToFind.Name = "txtToFind"
        Me.txtToFind.Size = New System.Drawing.Size(75, 21)
        Me.txtToFind.TabIndex = 10
        Me.txtToFind.Tag_Validating = ""
        Me.txtToFind.Text2(True) = ""
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnSelect.HelpCaption = Nothing
        Me.btnSelect.HelpURL = Nothing
        Me.btnSelect.Location = New System.Drawing.Point(187, 239)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(50, 21)
        Me.btnSelect.TabIndex = 9
        Me.btnSelect.Text = "Select"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnCancel.HelpCaption = Nothing
        Me.btnCancel.HelpURL = Nothing
        Me.btnCancel.Location = New System.Drawing.Point(3, 239)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(50, 21)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView1.Location = New System.Drawing.Point(0, 27)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(240, 205)
        Me.ListView1.TabIndex = 7
        '
        'PanelA
        '
        Me.PanelA.Location = New System.Drawing.Point(3, 234)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(20, 33)
        '
        'PanelB
        '
        Me.PanelB.Location = New System.Drawing.Point(217, 234)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(20, 33)
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTitle.HelpCaption = Nothing
        Me.lblTitle.HelpURL = Nothing
        Me.lblTitle.Location = New System.Drawing.Point(3, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(191, 20)
        Me.lblTitle.Text = "lblTitle"
        '
        'MenuItem1
        '
        Me.MenuItem1.Enabled = False
        Me.MenuItem1.Text = ""
        '
        'MenuItem2
        '
        Me.MenuItem2.Enabled = False
        Me.MenuItem2.Text = ""
        '
        'frmPopup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.PanelMain)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmPopup"
        Me.Text = "frmPopup"
        Me.PanelMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Public WriteOnly Property ForceCloseForm() As Boolean
        Set(ByVal InForceCloseForm As Boolean)
            m_ForceCloseForm = InForceCloseForm
        End Set
    End Property

    Public ReadOnly Property SelectedResult() As String
        Get
            Return m_SelectedResult
        End Get
    End Property

    Public ReadOnly Property SelectedResult2() As String
        Get
            Return m_SelectedResult2
        End Get
    End Property

    Public ReadOnly Property SelectedResult3() As String
        Get
            Return m_SelectedResult3
        End Get
    End Property

    Public ReadOnly Property SelectedResult4() As String
        Get
            Return m_SelectedResult4
        End Get
    End Property

    Public ReadOnly Property SelectedResult5() As String
        Get
            Return m_SelectedResult5
        End Get
    End Property

    Public ReadOnly Property SelectedResult6() As String
        Get
            Return m_SelectedResult6
        End Get
    End Property

    Public ReadOnly Property SelectedResult7() As String
        Get
            Return m_SelectedResult7
        End Get
    End Property

    ''' <summary>
    ''' PopupClient sets this to False and does not set it back. A caller that reads it straight
    ''' after PopupClient returns gets False.
    ''' </summary>
    Public ReadOnly Property IsSelected() As Boolean
        Get
            Return m_Selected
        End Get
    End Property

    Public ReadOnly Property IsDeleted() As Boolean
        Get
            Return m_Deleted
        End Get
    End Property

    ''' <summary>
    ''' Fills the client list for InUserID and shows the form without waiting. InCallingForm must be
    ''' a Form, or the assignment fails at run time.
    ''' </summary>
    Public Sub PopupClient(ByVal InCallingForm As Object, ByVal InClientControl As Control, ByRef InFocusControl As Control, ByVal InUserID As String, Optional ByVal InTaskID As String = "")
        ' Both references are kept in fields beyond this call. InFocusControl is passed ByRef but
        ' is only read here.
        m_CallingForm = InCallingForm
        m_FocusControl = InFocusControl

        ' The filter text is taken once, at call time. Later edits to InClientControl do not
        ' change the list that is built.
        Dim vClient As String = InClientControl.Text
        Dim vClientAMatch As Boolean = False
        ' Gives the prefix length used in the match below. For example, typed text "AB" gives 2,
        ' so only the first two characters of each client are compared.
        Dim vClientLen As Integer = Len(vClient)
        ' The list is filtered only when the control holds text that differs from g_Client. When
        ' it is empty or equal to g_Client, every row is listed.
        If vClient <> "" And vClient <> g_Client Then vClientAMatch = True

        ' HideWaitCursor is called at the end. The query and read errors are caught, so they still
        ' reach it. TestConnection and the parameter setup are not inside any Try, so an exception
        ' there leaves before HideWaitCursor runs.
        ShowWaitCursor()

        ' Columns are rebuilt only when the popup type changes. On a repeat call the headers are
        ' kept and only the rows are cleared.
        If m_CurrentPopup <> "CLIENT" Then
            m_CurrentPopup = "CLIENT"
            Me.Text = "Clients List"
            lblTitle.Text = "Clients List"

            With ListView1
                .Columns.Clear()
                .Items.Clear()
                With .Columns
                    .Add(LV_GridColumnHeader("#", -1, ""))
                    .Add(LV_GridColumnHeader("Client", -1, ""))
                    .Add(LV_GridColumnHeader("Client Name", -1, ""))
                End With
            End With
        Else
            With ListView1
                .Items.Clear()
            End With
        End If

        Dim myCommand As New SqlCommand
        Dim myReader As SqlDataReader = Nothing
        TestConnection(myCommand)
        ' The command type, name and parameters are set after TestConnection has received
        ' myCommand, and before ExecuteReader.
        myCommand.CommandType = CommandType.StoredProcedure
        myCommand.CommandText = "rf3_get_operator_clients"
        myCommand.Parameters.Add(New SqlParameter("@operator", InUserID))
        ' InTaskID defaults to an empty string, so @task_id is always sent as an empty string
        ' rather than omitted when no task is given.
        myCommand.Parameters.Add(New SqlParameter("@task_id", InTaskID))

        ' Error rows and client rows share one counter, so an error row takes #1 in the "#"
        ' column.
        Dim var_Counter As Integer = 0
        Dim vClientRow As String = ""
        Try
            myReader = myCommand.ExecuteReader()
        Catch sqlEx As SqlException
            ' A failed query is reported as a list row rather than raised. myReader stays Nothing,
            ' so the read block below is skipped.
            var_Counter = var_Counter + 1
            ListView1.Items.Add(New ListViewItem(New String() {CType(var_Counter, String), ExceptionMessage("SQL Exception", sqlEx, myCommand), ""}))
        Catch TimeoutEx As Exception
            var_Counter = var_Counter + 1
            ListView1.Items.Add(New ListViewItem(New String() {CType(var_Counter, String), ExceptionMessage("Timeout Error", TimeoutEx, myCommand), ""}))
        End Try

        If myReader IsNot Nothing Then
            ' If reading fails partway, the rows already added stay in the list.
            Try
                While myReader.Read()
                    vClientRow = myReader("client").ToString
                    If vClientAMatch = True Then
                        ' This is a prefix match, case-insensitive under Option Compare Text. For
                        ' example, "ab" matches "ABC01". A row shorter than the typed text, such
                        ' as "A" against "AB", never matches.
                        If Mid(vClientRow, 1, vClientLen) = vClient Then
                            var_Counter = var_Counter + 1
                            ' Each row fills the same three columns as the headers: running
                            ' number, client code and client name.
                            ListView1.Items.Add(New ListViewItem(New String() {CType(var_Counter, String), vClientRow, myReader("client_name").ToString}))
                        End If
                    Else
                        var_Counter = var_Counter + 1
                        ' Without a filter, every row the procedure returns is listed, numbered
                        ' from 1 upward after any error row.
                        ListView1.Items.Add(New ListViewItem(New String() {CType(var_Counter, String), vClientRow, myReader("client_name").ToString}))
                    End If

                End While
            Catch ReadEx As Exception
                var_Counter = var_Counter + 1
                ListView1.Items.Add(New ListViewItem(New String() {CType(var_Counter, String), ExceptionMessage("Read Error", ReadEx, myCommand), ""}))
            End Try

            ' Only a SqlException from Close is swallowed. Any other exception type from Close
            ' propagates to the caller.
            Try : myReader.Close() : Catch sqlEx As SqlException : End Try
        End If

        ' Only SelectedResult is cleared on each call. SelectedResult2 to SelectedResult7 keep
        ' whatever values they held before.
        m_SelectedResult = ""
        m_Selected = False
        m_Deleted = False
        ' Select starts disabled and both menu items start blank and disabled, so a new list never
        ' offers an action left over from an earlier popup.
        btnSelect.Enabled = False
        MenuItem1.Text = "" : MenuItem1.Enabled = False
        MenuItem2.Text = "" : MenuItem2.Enabled = False

        HideWaitCursor()

        ' Raises the form above the calling form before Show, so the list appears on top even when
        ' the form is being reused.
        Me.BringToFront()
        ' Show is modeless, so this method returns before the operator picks anything. The caller
        ' must read the results afterwards.
        Me.Show()
    End Sub

End Class
