' Looks up a carton for a client on a handheld form and shows where it is stored, what it holds
' and its serial numbers, spread over an info tab and three list tabs. Entering or picking a
' client and carton number leads to GetCartonInfo, which first clears the display and then fills
' it from one of two carton objects. The client's customisation code picks the path, and for
' clients without one the client's carton method does. Popup lookups return through the Activated
' event, which m_LastActiveControlName tells which popup has closed. Option Compare Text makes
' every string comparison here case-insensitive, including the Select Case matches on
' customisation codes and carton methods.
Option Compare Text
Option Explicit On 

Imports WMS_RF3_ClassLibrary.clsCartonInfo
Imports WMS_RF3_ClassLibrary.clsStandardItem



Public Class frmQueryCarton
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Page indices of TabControl1, used to decide which menu items are active and whether the menu
    ''' commands run.
    ''' </summary>
    Const TAB_INFO As Integer = 0
    Const TAB_CI As Integer = 1
    Const TAB_CD As Integer = 2
    Const TAB_CS As Integer = 3

    ''' <summary>
    ''' Column positions in ListView_CI. They must stay in step with the column order in
    ''' InitListView and the SubItems.Add order in GetCartonInfo, because the row-selection handler
    ''' reads values back by these positions.
    ''' </summary>
    Const CI_LV_SN As Integer = 0
    Const CI_LV_ITEM_NO As Integer = 1
    Const CI_LV_UOM As Integer = 2
    Const CI_LV_QTY_AVAIL = 3
    Const CI_LV_QTY_BOOKED As Integer = 4
    Const CI_LV_GRADE As Integer = 5
    Const CI_LV_LOT_NO As Integer = 6
    Const CI_LV_BATCH_NO As Integer = 7
    Const CI_LV_CUSTOM_LOT_NO As Integer = 8
    Const CI_LV_ITEM_SIZE As Integer = 9
    Const CI_LV_ITEM_COLOR As Integer = 10
    Const CI_LV_ITEM_CLASS As Integer = 11
    Const CI_LV_ITEM_DESCRIPTION As Integer = 12
    Const CI_LV_RECNUM As Integer = 13


    ''' <summary>
    ''' Shared by the CS and PL paths and reused for every query; its CartonMethod, Client and
    ''' CartonNo are set again before each read.
    ''' </summary>
    Private m_CartonInfo As New clsCartonInfo("", "", "")
    Private m_CartonASNInfo As New clsCartonASNInfo("", "")
    ''' <summary>
    ''' Filled by the client validation helpers, and supplies the customisation code, carton method
    ''' and data identifier settings that steer lookups and input checks.
    ''' </summary>
    Private m_ClientInfo As New clsClientInfo

    ''' <summary>
    ''' Set by a popup button just before its popup opens, so the next Activated event knows which
    ''' popup's result to pick up.
    ''' </summary>
    Private m_LastActiveControlName As String

    Private MatchText_CD As String = ""
    Private MatchRow_CD As Integer = -1

    Private MatchText_PD As String = ""
    Private MatchRow_PD As Integer = -1

    Private m_Initialised As Boolean = True

    Private m_CurrentPopup As String = ""
    ''' <summary>
    ''' Holds the serial number of the last selected row in ListView_CS, exposed through
    ''' SelectedResult.
    ''' </summary>
    Private m_SelectedResult As String = ""

    Private m_CallingForm As Form

    Public ReadOnly Property SelectedResult() As String
        Get
            Return m_SelectedResult
        End Get
    End Property


    ''' <summary>
    ''' Runs whenever the form regains focus, including when a popup closes. Resetting
    ''' m_LastActiveControlName before handling a case stops a later activation from processing the
    ''' same popup result twice.
    ''' </summary>
    Private Sub frmQueryCarton_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If m_LastActiveControlName <> "" Then
            Select Case m_LastActiveControlName
                Case "btnClient"
                    m_LastActiveControlName = ""
                    ' A True result means the client code changed, so the old carton number and
                    ' results are cleared because they belonged to the previous client.
                    If Process_frm_Activated_btnClient(txtClient, txtCartonNo, m_ClientInfo, Me) Then
                        ' Client Code was changed
                        ClearAll(True)
                    End If

                Case "btnCartonNo"
                    m_LastActiveControlName = ""
                    ' The carton is reloaded only when the popup reports a selection that differs
                    ' from the current text, so picking the same carton again does not query it a
                    ' second time.
                    If g_frmPopup.IsSelected Then
                        If g_frmPopup.SelectedResult <> txtCartonNo.Text Then
                            txtCartonNo.Text = g_frmPopup.SelectedResult
                            GetCartonInfo()
                        End If
                    End If
                    g_FocusControl = txtCartonNo
            End Select

            ' Reset here as well, so an unmatched name cannot linger into later activations.
            m_LastActiveControlName = ""
        End If

    End Sub

    Private Sub frmQueryCarton_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' CloseForm is called only when MinimizeBox is False.
        If Not Me.MinimizeBox Then CloseForm(Me)
    End Sub

    Private Sub frmQueryCarton_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    ''' <summary>
    ''' InitListView has to run before any query so the column layout exists. Client validation runs
    ''' next, because it may fill txtClient, and that decides where focus starts.
    ''' </summary>
    Private Sub frmQueryCarton_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitFormSize(Me)

        InitMainMenu1(Me.mainMenu1, Me.PanelA, Me.PanelB)

        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtCartonNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled

        InitListView()

        ' When this leaves a client code in place, focus goes straight to the carton number;
        ' otherwise the user must enter a client first.
        Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)

        If txtClient.Text <> "" Then
            SetFocusTextbox(txtCartonNo)
        Else
            SetFocusTextbox(txtClient)
        End If

        ML_InitCaptions(Me)

    End Sub

    ''' <summary>
    ''' The button name is stored before the popup opens so Activated can route the returned client
    ''' code.
    ''' </summary>
    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtCartonNo, g_UserProfile.UserID, "")
    End Sub

    ''' <summary>
    ''' Only the Enter key triggers processing. Other keys leave the text as it is.
    ''' </summary>
    Private Sub txtCartonNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCartonNo.KeyUp
        Dim DIControlName As String = CType(sender, System.Windows.Forms.TextBox).Name.ToString
        Dim strCartonNo As String
        Dim DataOK As Boolean

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ProcessText2(txtCartonNo)

            ' Returns False when the scanned text fails the client's data identifier check for
            ' carton numbers. In that case the error is shown and no query runs.
            DataOK = DI_ProcessText(txtCartonNo, m_ClientInfo.DataIdentifier.DI_CartonNo, m_ClientInfo.DIEnabledFlag)
            If Not DataOK Then
                Sound_Error()
                ErrorMsgBox("""" & txtCartonNo.Text & """ must start with Data Identifier """ & m_ClientInfo.DataIdentifier.DI_CartonNo & """!", Me.Text)
                SetFocusTextbox(txtCartonNo)

                Exit Sub
            End If

            strCartonNo = CType(sender, System.Windows.Forms.TextBox).Text

            ' An empty carton number after processing skips the query quietly instead of raising
            ' GetCartonInfo's error.
            If txtCartonNo.Text <> "" Then
                GetCartonInfo()
            End If
        End If

    End Sub

    Private Sub btnQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuery.Click
        GetCartonInfo()
    End Sub

    ''' <summary>
    ''' Single entry point for every query. It checks that both inputs are present, clears previous
    ''' results while keeping the carton number, then fills the info fields and tabs along the path
    ''' chosen by the client's customisation code, or by its carton method when no customisation
    ''' matches.
    ''' </summary>
    Private Sub GetCartonInfo()
        Dim i As Integer
        Dim lvItem As ListViewItem
        Dim UOM As String
        Dim SerialNoCount As Int32
        Dim SNCount As Integer

        ' The client is checked first, so when both fields are empty focus lands on the client
        ' box.
        If txtClient.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Client must be specified!", "Query")
            SetFocusTextbox(txtClient)
            Exit Sub
        End If

        If txtCartonNo.Text = "" Then
            Sound_Error()
            ErrorMsgBox("Carton No must be specified!", "Query")
            SetFocusTextbox(txtCartonNo)
            Exit Sub
        End If

        ' Called without an argument, so the carton number being queried survives while the
        ' location fields and all three lists are emptied.
        ClearAll()

        ' Each customisation is matched by either its name or its numeric code, for example "1"
        ' behaves exactly like "SOLVIMEX".
        Select Case m_ClientInfo.CustomisationCode

            ' ASN-based cartons give a single line. Client and CartonNo are assigned before
            ' PalletNo and the other values are read from the same object.
            Case "BELDAVIK", "2"

                ShowWaitCursor()
                m_CartonASNInfo.Client = txtClient.Text
                m_CartonASNInfo.CartonNo = txtCartonNo.Text

                txtPalletNo.Text = m_CartonASNInfo.PalletNo
                txtWarehouse.Text = m_CartonASNInfo.Warehouse
                txtLocation.Text = m_CartonASNInfo.Location

                UOM = m_CartonASNInfo.UOM

                ListView_CI.Items.Clear()

                lvItem = New ListViewItem
                With lvItem
                    .Text = 1
                    .SubItems.Add(m_CartonASNInfo.ItemNo)
                    .SubItems.Add(UOM)
                    ' Quantity is formatted through the carton's UOM. Qty Booked and the custom
                    ' lot, size, colour and class columns get "-" because this source does not
                    ' fill them.
                    .SubItems.Add(clsUOM.FormatQty(UOM, m_CartonASNInfo.Qty))
                    .SubItems.Add("-")
                    .SubItems.Add(m_CartonASNInfo.Grade)
                    .SubItems.Add(m_CartonASNInfo.LotNo)
                    .SubItems.Add(m_CartonASNInfo.BatchNo)
                    .SubItems.Add("-")
                    .SubItems.Add("-")
                    .SubItems.Add("-")
                    .SubItems.Add("-")
                    .SubItems.Add(m_CartonASNInfo.ItemDescription)
                    .SubItems.Add(m_CartonASNInfo.RecNum)

                End With
                ListView_CI.Items.Add(lvItem)

                Listview_CD.Items.Clear()
                AddListviewCD("Item No", m_CartonASNInfo.ItemNo)
                AddListviewCD("Description", m_CartonASNInfo.ItemDescription)
                AddListviewCD("Qty", clsUOM.FormatQty(UOM, m_CartonASNInfo.Qty))
                AddListviewCD("UOM", UOM)
                AddListviewCD("Grade", m_CartonASNInfo.Grade)
                AddListviewCD("Batch No", m_CartonASNInfo.BatchNo)
                AddListviewCD("Lot No", m_CartonASNInfo.LotNo)
                AddListviewCD("RecNum", CStr(m_CartonASNInfo.RecNum))

                ListView_CS.Items.Clear()

                HideWaitCursor()
            ' Forces the carton-serial method whatever the client's own CartonMethod is, so this
            ' path mirrors the CS branch further down.
            Case "SOLVIMEX", "1"

                ShowWaitCursor()
                m_CartonInfo.CartonMethod = "CS"
                m_CartonInfo.Client = txtClient.Text
                m_CartonInfo.CartonNo = txtCartonNo.Text

                txtPalletNo.Text = m_CartonInfo.PalletNo
                txtWarehouse.Text = m_CartonInfo.Warehouse
                txtLocation.Text = m_CartonInfo.Location

                UOM = m_CartonInfo.UOM

                ListView_CI.Items.Clear()

                lvItem = New ListViewItem
                With lvItem
                    .Text = 1
                    .SubItems.Add(m_CartonInfo.ItemNo)
                    .SubItems.Add(UOM)
                    ' The quantity is the number of serial numbers in the carton. For example,
                    ' three serials show "3" in Qty Avail and also as the Qty detail.
                    .SubItems.Add(m_CartonInfo.SerialNoList.Count)
                    .SubItems.Add("-")
                    .SubItems.Add(m_CartonInfo.Grade)
                    .SubItems.Add(m_CartonInfo.LotNo)
                    .SubItems.Add(m_CartonInfo.BatchNo)
                    .SubItems.Add(m_CartonInfo.CustomLotNo)
                    .SubItems.Add(m_CartonInfo.ItemSize)
                    .SubItems.Add(m_CartonInfo.ItemColor)
                    .SubItems.Add(m_CartonInfo.ItemClass)
                    .SubItems.Add(m_CartonInfo.ItemDescription)
                    .SubItems.Add(m_CartonInfo.RecNum)

                End With
                ListView_CI.Items.Add(lvItem)


                Listview_CD.Items.Clear()
                AddListviewCD("Item No", m_CartonInfo.ItemNo)
                AddListviewCD("Description", m_CartonInfo.ItemDescription)
                ' AddListviewCD takes strings, so the Integer count and RecNum are converted
                ' implicitly.
                AddListviewCD("Qty", m_CartonInfo.SerialNoList.Count)
                AddListviewCD("UOM", UOM)
                AddListviewCD("Grade", m_CartonInfo.Grade)
                AddListviewCD("Batch No", m_CartonInfo.BatchNo)
                AddListviewCD("Lot No", m_CartonInfo.LotNo)
                AddListviewCD("RecNum", m_CartonInfo.RecNum)
                AddListviewCD("Custom Lot No", m_CartonInfo.CustomLotNo)
                AddListviewCD("Item Size", m_CartonInfo.ItemSize)
                AddListviewCD("Item Color", m_CartonInfo.ItemColor)
                AddListviewCD("Item Class", m_CartonInfo.ItemClass)

                'Itemsize Colour ItemClass

                SerialNoCount = 0
                ListView_CS.Items.Clear()
                ' Serial rows are numbered from 1 in list order. Three serials give rows "1", "2"
                ' and "3", each showing its serial in the second column.
                For Each SerialNo As String In m_CartonInfo.SerialNoList
                    lvItem = New ListViewItem
                    SerialNoCount += 1
                    With lvItem
                        .Text = SerialNoCount
                        .SubItems.Add(SerialNo)
                    End With
                    ListView_CS.Items.Add(lvItem)
                Next

                HideWaitCursor()
            ' Apart from the clearing already done, nothing is shown for this customisation.
            Case "CONTINUUM"

            ' no action - item details stored in receive details
            Case Else
                ' Clients without a recognised customisation fall back to their configured carton
                ' method. Any method other than PL or CS leaves the cleared display as it is.
                Select Case m_ClientInfo.CartonMethod

                    ' A pack-list carton can hold several standard items. Only the item grid is
                    ' filled here, so the details tab stays empty until a row is selected and the
                    ' serial tab stays empty.
                    Case "PL"      ' Pack List Carton Method

                        ShowWaitCursor()
                        m_CartonInfo.CartonMethod = "PL"
                        m_CartonInfo.Client = txtClient.Text
                        m_CartonInfo.CartonNo = txtCartonNo.Text

                        txtPalletNo.Text = m_CartonInfo.PalletNo
                        txtWarehouse.Text = m_CartonInfo.Warehouse
                        txtLocation.Text = m_CartonInfo.Location

                        ListView_CI.Items.Clear()

                        ' With a count of zero the grid stays empty. Otherwise index SerialNoCount
                        ' runs from 0 to count-1 and row number i from 1 upward. For a count of 2,
                        ' indices 0 and 1 become rows "1" and "2".
                        SNCount = m_CartonInfo.StdItemListCount
                        i = 0

                        If SNCount > 0 Then
                            ' Each row takes its own UOM, so quantities in one carton can be
                            ' formatted differently per item.
                            For SerialNoCount = 0 To SNCount - 1
                                lvItem = New ListViewItem
                                i = i + 1
                                UOM = m_CartonInfo.StdItemList(SerialNoCount).UOM
                                With lvItem
                                    .Text = i

                                    .SubItems.Add(m_CartonInfo.StdItemList(SerialNoCount).ItemNo)
                                    .SubItems.Add(UOM)
                                    .SubItems.Add(clsUOM.FormatQty(UOM, m_CartonInfo.StdItemList(SerialNoCount).QtyAvail))
                                    .SubItems.Add(clsUOM.FormatQty(UOM, m_CartonInfo.StdItemList(SerialNoCount).QtyBooked))
                                    .SubItems.Add(m_CartonInfo.StdItemList(SerialNoCount).Grade)
                                    .SubItems.Add(m_CartonInfo.StdItemList(SerialNoCount).LotNo)
                                    .SubItems.Add(m_CartonInfo.StdItemList(SerialNoCount).BatchNo)
                                    .SubItems.Add(m_CartonInfo.StdItemList(SerialNoCount).CustomLotNo)
                                    .SubItems.Add(m_CartonInfo.StdItemList(SerialNoCount).ItemSize)
                                    .SubItems.Add(m_CartonInfo.StdItemList(SerialNoCount).ItemColor)
                                    .SubItems.Add(m_CartonInfo.StdItemList(SerialNoCount).ItemClass)
                                    .SubItems.Add(m_CartonInfo.StdItemList(SerialNoCount).ItemDescription)
                                    .SubItems.Add(m_CartonInfo.StdItemList(SerialNoCount).RecNum.ToString)

                                End With
                                ListView_CI.Items.Add(lvItem)
                            Next
                        End If

                        HideWaitCursor()
                    ' Carton-serial method: one item line whose quantity is the serial count, plus
                    ' a full serial list.
                    Case "CS"     'Carton Serial Method     
                        ShowWaitCursor()
                        m_CartonInfo.CartonMethod = "CS"
                        m_CartonInfo.Client = txtClient.Text
                        m_CartonInfo.CartonNo = txtCartonNo.Text

                        txtPalletNo.Text = m_CartonInfo.PalletNo
                        txtWarehouse.Text = m_CartonInfo.Warehouse
                        txtLocation.Text = m_CartonInfo.Location

                        UOM = m_CartonInfo.UOM

                        ListView_CI.Items.Clear()

                        lvItem = New ListViewItem
                        With lvItem
                            .Text = 1
                            .SubItems.Add(m_CartonInfo.ItemNo)
                            .SubItems.Add(UOM)
                            .SubItems.Add(m_CartonInfo.SerialNoList.Count)
                            .SubItems.Add("-")
                            .SubItems.Add(m_CartonInfo.Grade)
                            .SubItems.Add(m_CartonInfo.LotNo)
                            .SubItems.Add(m_CartonInfo.BatchNo)
                            .SubItems.Add(m_CartonInfo.CustomLotNo)
                            .SubItems.Add(m_CartonInfo.ItemSize)
                            .SubItems.Add(m_CartonInfo.ItemColor)
                            .SubItems.Add(m_CartonInfo.ItemClass)
                            .SubItems.Add(m_CartonInfo.ItemDescription)
                            .SubItems.Add(m_CartonInfo.RecNum)

                        End With
                        ListView_CI.Items.Add(lvItem)


                        Listview_CD.Items.Clear()
                        AddListviewCD("Item No", m_CartonInfo.ItemNo)
                        AddListviewCD("Description", m_CartonInfo.ItemDescription)
                        AddListviewCD("Qty", m_CartonInfo.SerialNoList.Count)
                        AddListviewCD("UOM", UOM)
                        AddListviewCD("Grade", m_CartonInfo.Grade)
                        AddListviewCD("Batch No", m_CartonInfo.BatchNo)
                        AddListviewCD("Lot No", m_CartonInfo.LotNo)
                        AddListviewCD("RecNum", m_CartonInfo.RecNum)
                        AddListviewCD("Custom Lot No", m_CartonInfo.CustomLotNo)
                        AddListviewCD("Item Size", m_CartonInfo.ItemSize)
                        AddListviewCD("Item Color", m_CartonInfo.ItemColor)
                        AddListviewCD("Item Class", m_CartonInfo.ItemClass)

                        'Itemsize Colour ItemClass

                        SerialNoCount = 0
                        ListView_CS.Items.Clear()
                        For Each SerialNo As String In m_CartonInfo.SerialNoList
                            lvItem = New ListViewItem
                            SerialNoCount += 1
                            With lvItem
                                .Text = SerialNoCount
                                .SubItems.Add(SerialNo)
                            End With
                            ListView_CS.Items.Add(lvItem)
                        Next

                        HideWaitCursor()

                    ' No wait cursor was shown for unknown methods, so there is nothing to hide.
                    Case Else
                        ' Unknown Carton Method
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Appends one attribute/value pair to the details list. Callers clear the list first when they
    ''' need a fresh set.
    ''' </summary>
    Private Sub AddListviewCD(ByVal InParam As String, ByVal InValue As String)
        Dim lvItem As New ListViewItem

        With lvItem
            .Text = InParam
            .SubItems.Add(InValue)
        End With

        Listview_CD.Items.Add(lvItem)
    End Sub

    ''' <summary>
    ''' Same as AddListviewCD but for any list view passed in.
    ''' </summary>
    Private Sub AddListview(ByRef InListview As ListView, ByVal InParam As String, ByVal InValue As String)
        Dim lvItem As New ListViewItem

        With lvItem
            .Text = InParam
            .SubItems.Add(InValue)
        End With

        InListview.Items.Add(lvItem)
    End Sub

    ''' <summary>
    ''' Wired to btnClear; clears everything including the carton number.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearAll(True)
    End Sub

    ''' <summary>
    ''' With ClearCartonNo False, which is the default, the carton number is kept for a re-query.
    ''' True also empties it for a fresh entry. Either way focus returns to the carton box.
    ''' </summary>
    Private Sub ClearAll(Optional ByVal ClearCartonNo As Boolean = False)

        If ClearCartonNo Then txtCartonNo.Text = ""

        txtPalletNo.Text = ""
        txtWarehouse.Text = ""
        txtLocation.Text = ""
        txtStatus.Text = ""

        Listview_CD.Items.Clear()
        ListView_CS.Items.Clear()
        ListView_CI.Items.Clear()

        ' Focus moves to the carton box even when the call comes from a query that then goes on to
        ' fill results.
        SetFocusTextbox(txtCartonNo)

    End Sub

    ''' <summary>
    ''' Builds the columns for the three list tabs and sizes each list to the tab control's width
    ''' while keeping its height.
    ''' </summary>
    Private Sub InitListView()
        With Listview_CD

            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("Attr", -1, ""))
                .Add(LV_GridColumnHeader("Value", -1, ""))
            End With

            .FullRowSelect = True
            .View = View.Details
            .Size = New System.Drawing.Size(TabControl1.Size.Width, Listview_CD.Size.Height)

        End With

        With ListView_CS

            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Serial No", -1, ""))
            End With

            .FullRowSelect = True
            .View = View.Details

            .Size = New System.Drawing.Size(TabControl1.Size.Width, ListView_CS.Size.Height)
        End With

        ' The column order here fixes the SubItems positions that GetCartonInfo fills and the
        ' CI_LV_* constants read back.
        With ListView_CI
            .Items.Clear()
            With .Columns
                .Clear()
                .Add(LV_GridColumnHeader("#", -1, ""))
                .Add(LV_GridColumnHeader("Item No", -1, ""))
                .Add(LV_GridColumnHeader("UOM", -1, ""))
                .Add(LV_GridColumnHeader("Qty Avail", -1, ""))
                .Add(LV_GridColumnHeader("Qty Booked", -1, ""))
                .Add(LV_GridColumnHeader("Grade", -1, ""))
                .Add(LV_GridColumnHeader("Lot No", -1, ""))
                .Add(LV_GridColumnHeader("Batch No", -1, ""))
                .Add(LV_GridColumnHeader("Cust Lot No", -1, ""))
                .Add(LV_GridColumnHeader("Item Size", -1, ""))
                .Add(LV_GridColumnHeader("Item Color", -1, ""))
                .Add(LV_GridColumnHeader("Item Class", -1, ""))
                .Add(LV_GridColumnHeader("Item Desc", -1, ""))
                .Add(LV_GridColumnHeader("RecNum", -1, ""))
            End With

            .FullRowSelect = True
            .View = View.Details
            .Size = New System.Drawing.Size(TabControl1.Size.Width, ListView_CI.Size.Height)

        End With


    End Sub

    ''' <summary>
    ''' Records the serial number from column 1. If several rows are selected, the last index in the
    ''' loop wins.
    ''' </summary>
    Private Sub ListView_PD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_CS.SelectedIndexChanged

        For Each itm As Integer In ListView_CS.SelectedIndices
            m_SelectedResult = ListView_CS.Items(itm).SubItems(1).Text
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the details tab from the selected item row, so PL cartons can show each item's
    ''' attributes.
    ''' </summary>
    Private Sub ListView_CI_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_CI.SelectedIndexChanged

        For Each itm As Integer In ListView_CI.SelectedIndices
            ' The list is cleared on every pass, so with several rows selected only the last one
            ' remains shown.
            Listview_CD.Items.Clear()
            With ListView_CI.Items(itm)
                AddListviewCD(ML_Text("Item No"), .SubItems(1).Text)
                AddListviewCD(ML_Text("Description"), .SubItems(CI_LV_ITEM_DESCRIPTION).Text)
                ' Position 3 is Qty Avail. For CS cartons this holds the serial count, and for ASN
                ' and PL cartons the formatted quantity.
                AddListviewCD(ML_Text("Qty"), .SubItems(3).Text)
                AddListviewCD(ML_Text("UOM"), .SubItems(2).Text)
                AddListviewCD(ML_Text("Grade"), .SubItems(5).Text)
                AddListviewCD(ML_Text("Batch No"), .SubItems(7).Text)
                AddListviewCD(ML_Text("Lot No"), .SubItems(6).Text)
                AddListviewCD(ML_Text("Custom Lot No"), .SubItems(8).Text)
                AddListviewCD(ML_Text("Item Size"), .SubItems(9).Text)
                AddListviewCD(ML_Text("Item Color"), .SubItems(CI_LV_ITEM_COLOR).Text)
                AddListviewCD(ML_Text("Item Class"), .SubItems(CI_LV_ITEM_CLASS).Text)
                AddListviewCD(ML_Text("RecNum"), .SubItems(CI_LV_RECNUM).Text)
            End With
        Next

    End Sub

    ''' <summary>
    ''' Clear and Query are enabled only on the info tab. The other tabs keep the same captions but
    ''' disable both items.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex

            Case TAB_INFO
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Query")

                MenuItem1.Enabled = True
                MenuItem2.Enabled = True

                SetFocusTextbox(txtCartonNo)

            Case TAB_CI
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Query")

                MenuItem1.Enabled = False
                MenuItem2.Enabled = False

            Case TAB_CD
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Query")

                MenuItem1.Enabled = False
                MenuItem2.Enabled = False

            Case TAB_CS
                MenuItem1.Text = ML_Text("Clear")
                MenuItem2.Text = ML_Text("Query")

                MenuItem1.Enabled = False
                MenuItem2.Enabled = False

        End Select

    End Sub

    ''' <summary>
    ''' Resizes the tab area when the on-screen keyboard appears or disappears, except on WINCE or
    ''' when YScaling is 2.5 or more, where the height stays as it is.
    ''' </summary>
    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged

        If g_Platform = "WINCE" Then
            Exit Sub
        End If

        If g_DeviceInfo.YScaling >= 2.5 Then
            Exit Sub
        End If

        ' For example, YScaling 1 gives 185 with the keyboard and 265 without it; YScaling 2 gives
        ' 370 and 530.
        If SIP.Enabled Then
            TabControl1.Height = 185 * g_DeviceInfo.YScaling
        Else
            TabControl1.Height = 265 * g_DeviceInfo.YScaling
        End If

    End Sub

    ''' <summary>
    ''' Panels set up by InitMainMenu1 act as on-screen buttons: PanelA clears and PanelB queries,
    ''' doing what MenuItem1 and MenuItem2 do on the info tab.
    ''' </summary>
    Private Sub PanelA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelA.Click
        ClearAll(True)
    End Sub

    Private Sub PanelB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelB.Click
        GetCartonInfo()
    End Sub

    ''' <summary>
    ''' Also checks the tab, so the command does nothing away from the info tab even if the item
    ''' were enabled.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If TabControl1.SelectedIndex = TAB_INFO Then
            ClearAll(True)
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        If TabControl1.SelectedIndex = TAB_INFO Then
            GetCartonInfo()
        End If
    End Sub

    ''' <summary>
    ''' Opens the carton lookup that matches the client's setup, with the same customisation routing
    ''' GetCartonInfo uses, so the chosen carton can be queried on return.
    ''' </summary>
    Private Sub btnCartonNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCartonNo.Click

        ' Returns early when the client is not valid, before m_LastActiveControlName is set, so
        ' Activated ignores the popup case.
        If Not Process_btn_Click_ClientInfoValidation(txtClient, m_ClientInfo, Me) Then Exit Sub

        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name

        Select Case m_ClientInfo.CustomisationCode

            Case "BELDAVIK", "2"
                g_frmPopup.PopupCartonASNNos(Me, txtCartonNo, txtClient.Text, g_UserProfile.UserID)

            Case "SOLVIMEX", "1"
                g_frmPopup.PopupCartonNos(Me, txtCartonNo, txtClient.Text, g_UserProfile.UserID, "CS")

            Case Else
                ' Any carton method other than "CS", including an unknown one, asks the popup for
                ' pack-list cartons.
                g_frmPopup.PopupCartonNos(Me, txtCartonNo, txtClient.Text, g_UserProfile.UserID, IIf(m_ClientInfo.CartonMethod = "CS", "CS", "PL"))
        End Select
    End Sub

    ''' <summary>
    ''' Handles every key release in the client box; the client is validated and applied only when
    ''' Enter is pressed.
    ''' </summary>
    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp

        ' Runs on every key release, before the Enter check.
        BoldOff(txtClient)

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ProcessText2(txtClient)
            Process_txtClient_KeyUp_Event(txtClient, txtCartonNo, m_ClientInfo, Me)
        End If

    End Sub


End Class
