Imports WMS_RF3_ControlLibrary

''' <summary>
''' Lets the user choose the warehouse, receipt station and despatch station to work in, from the
''' lists the user profile allows. Save sets them in the profile and the warehouse info and keeps
''' them in ce_user_config as LAST_ACCESSED_WAREHOUSE / RECEIPT_STATION / DESPATCH_STATION, which
''' the start reads back. CalledFromInit is True while the start shows it as a dialog.
''' </summary>
Public Class frmUserDefaults

    Private m_CalledFromInit As Boolean = False

    Public Property CalledFromInit() As Boolean
        Get
            Return m_CalledFromInit
        End Get
        Set(ByVal Value As Boolean)
            m_CalledFromInit = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    Private Sub frmUserDefaults_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time the form comes up it shows the profile's current settings.
        LoadWarehouses()
    End Sub

    Private Sub frmUserDefaults_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not m_CalledFromInit AndAlso Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmUserDefaults_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The start shows this form as a dialog outside the list of opened forms.
        If Not m_CalledFromInit Then
            ClosingForm(Me, e)
        End If
    End Sub

    Private Sub frmUserDefaults_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        ML_InitCaptions(Me)
    End Sub

#End Region

    Private Sub LoadWarehouses()
        Dim i As Integer

        cboWarehouse.Items.Clear()
        For i = 0 To g_UserProfile.WarehouseAllowedList.Count - 1
            cboWarehouse.Items.Add(g_UserProfile.WarehouseAllowedList(i).ToString)
        Next
        ' Selecting the warehouse fills both station lists through SelectedIndexChanged.
        If cboWarehouse.Items.IndexOf(g_UserProfile.Warehouse) >= 0 Then
            cboWarehouse.SelectedIndex = cboWarehouse.Items.IndexOf(g_UserProfile.Warehouse)
        ElseIf cboWarehouse.Items.Count > 0 Then
            cboWarehouse.SelectedIndex = 0
        Else
            LoadStations()
        End If
    End Sub

    Private Sub LoadStations()
        ' The allowed lists hold "warehouse|station"; only the stations of the chosen warehouse are
        ' offered.
        FillStationList(cboReceiptStation, g_UserProfile.ReceiptStationAllowedList, g_UserProfile.ReceiptStation)
        FillStationList(cboDespatchStation, g_UserProfile.DespatchStationAllowedList, g_UserProfile.DespatchStation)
    End Sub

    Private Sub FillStationList(ByVal InCombo As ComboBox, ByVal InAllowedList As ArrayList, ByVal InCurrentStation As String)
        Dim i As Integer
        Dim strEntry As String = ""
        Dim strPrefix As String = cboWarehouse.Text & "|"

        InCombo.Items.Clear()
        For i = 0 To InAllowedList.Count - 1
            strEntry = InAllowedList(i).ToString
            If strEntry.StartsWith(strPrefix) Then
                InCombo.Items.Add(strEntry.Substring(strPrefix.Length))
            End If
        Next
        If InCombo.Items.IndexOf(InCurrentStation) >= 0 Then
            InCombo.SelectedIndex = InCombo.Items.IndexOf(InCurrentStation)
        ElseIf InCombo.Items.Count > 0 Then
            InCombo.SelectedIndex = 0
        End If
    End Sub

    Private Sub cboWarehouse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWarehouse.SelectedIndexChanged
        LoadStations()
    End Sub

    Private Sub SaveDefaults()
        If cboWarehouse.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Warehouse must be specified.", Me.Text)
            Exit Sub
        End If

        Try
            ' The warehouse goes first: the station setters check the station against it.
            g_UserProfile.Warehouse = cboWarehouse.Text
            g_WarehouseInfo.Warehouse = cboWarehouse.Text
            g_UserProfile.ReceiptStation = cboReceiptStation.Text
            g_UserProfile.DespatchStation = cboDespatchStation.Text

            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_WAREHOUSE", g_UserProfile.Warehouse)
            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_RECEIPT_STATION", g_UserProfile.ReceiptStation)
            CE_USER_CONFIG_UpdateValue(g_UserProfile.UserID, "LAST_ACCESSED_DESPATCH_STATION", g_UserProfile.DespatchStation)
        Catch ex As Exception
            Sound_Error()
            ErrorMsgBox(ExceptionMessage("Visual Basic error", ex), Me.Text)
            Exit Sub
        End Try

        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveDefaults()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        SaveDefaults()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        Me.Close()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        SaveDefaults()
    End Sub

End Class
