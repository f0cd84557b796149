Imports WMS_RF3_ControlLibrary

''' <summary>
''' Splits a quantity of an item into whole units, loose units and the lowest unit of measure
''' (procedure rf3_calc_whole_loose). Other screens set Client, ItemNo, InUOM and InQty, call
''' Calculate and show it; on return they may take txtLuomQty. Typing a whole and a loose quantity
''' gives their total in the lowest unit.
''' </summary>
Public Class frmQueryWholeLoose

    ''' <summary>
    ''' btnClient_Click sets this to the clicked button's Name. The Activated handler empties it
    ''' when it applies the popup's client.
    ''' </summary>
    Private m_LastActiveControlName As String = ""
    Private m_ClientInfo As New clsClientInfo

    ''' <summary>
    ''' These public properties read and write the input text boxes directly, so the values a caller
    ''' sets are what Calculate and the conversions below use.
    ''' </summary>
    Public Property Client() As String
        Get
            Return txtClient.Text
        End Get
        Set(ByVal Value As String)
            txtClient.Text = Value
        End Set
    End Property

    Public Property ItemNo() As String
        Get
            Return txtItemNo.Text
        End Get
        Set(ByVal Value As String)
            txtItemNo.Text = Value
        End Set
    End Property

    Public Property InUOM() As String
        Get
            Return txtInUOM.Text
        End Get
        Set(ByVal Value As String)
            txtInUOM.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The value is written with Double.ToString, in the current culture's format, and read back
    ''' through CDbl2, the same conversion Calculate applies to the text.
    ''' </summary>
    Public Property InQty() As Double
        Get
            Return CDbl2(txtInQty.Text)
        End Get
        Set(ByVal Value As Double)
            txtInQty.Text = Value.ToString
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Form Event Handlers"

    Private Sub frmQueryWholeLoose_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Only a return from the client popup is handled. The chosen client is applied and
        ' txtItemNo is passed as the next field.
        If m_LastActiveControlName = "btnClient" Then
            m_LastActiveControlName = ""
            Process_frm_Activated_btnClient(txtClient, txtItemNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub frmQueryWholeLoose_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' CloseForm is called only when MinimizeBox is False.
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmQueryWholeLoose_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ClosingForm(Me, e)
    End Sub

    Private Sub frmQueryWholeLoose_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtClient.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtItemNo.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        txtInUOM.EscCodeEnabled = g_DeviceInfo.EscCodeEnabled
        ' Opened by another screen the client is already given.
        If txtClient.Text = "" Then
            Process_frm_Load_ClientValidation(txtClient, m_ClientInfo)
        End If
        ' This is checked again because the validation above may have filled the client. When it
        ' has, focus starts on the item number.
        If txtClient.Text = "" Then
            SetFocusTextbox(txtClient, False)
        Else
            SetFocusTextbox(txtItemNo, False)
        End If
        ML_InitCaptions(Me)
    End Sub

#End Region

    ''' <summary>
    ''' Splits InQty of InUOM into whole, loose and lowest-unit quantities.
    ''' </summary>
    Public Sub Calculate()
        ' These locals start empty or zero and take the procedure's results. They reach the screen
        ' only when it returns 0.
        Dim WholeUOM As String = ""
        Dim WholeQty As Decimal = 0
        Dim LooseUOM As String = ""
        Dim LooseQty As Decimal = 0
        Dim LowestUOM As String = ""
        Dim LUOMQty As Decimal = 0
        Dim ReturnValue As Integer

        ' Results are cleared first, so a missing client or item, or a failed call, leaves all six
        ' result fields blank instead of showing an old split.
        ClearResults()
        ' Only client and item are required here. The UOM and quantity are passed as they are,
        ' with the quantity text converted by CDbl2 and then to Decimal.
        If txtClient.Text = "" Or txtItemNo.Text = "" Then
            Exit Sub
        End If

        ShowWaitCursor()
        ReturnValue = SP_RF3_CALC_WHOLE_LOOSE(txtClient.Text, txtItemNo.Text, txtInUOM.Text, CDec(CDbl2(txtInQty.Text)), WholeUOM, WholeQty, LooseUOM, LooseQty, LowestUOM, LUOMQty)
        HideWaitCursor()
        ' Any nonzero return counts as a failure, and its value is shown in the message together
        ' with the item number.
        If ReturnValue <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & ReturnValue.ToString & vbNewLine & vbNewLine & "Cannot split the quantity of item " & txtItemNo.Text & ".", Me.Text)
            Exit Sub
        End If

        txtWholeUOM.Text = WholeUOM
        txtWholeQty.Text = WholeQty.ToString
        txtLooseUOM.Text = LooseUOM
        txtLooseQty.Text = LooseQty.ToString
        txtLuomUOM.Text = LowestUOM
        txtLuomQty.Text = LUOMQty.ToString
    End Sub

    ''' <summary>
    ''' The lowest-unit total of the whole and loose quantities typed in.
    ''' </summary>
    Private Sub CalculateLuomQty()
        Dim Total As Decimal = 0
        Dim Part As Decimal = 0

        ' Only Calculate fills the UOM fields, so when both are empty no split has been shown yet
        ' and there is nothing to convert.
        If txtWholeUOM.Text = "" And txtLooseUOM.Text = "" Then
            Exit Sub
        End If
        ' Each part is converted separately through LuomQtyOf and then summed. If the procedure
        ' gives 24 for the whole quantity and 5 for the loose one, the field shows 29. A failed
        ' conversion exits and leaves the old total in place.
        If Not LuomQtyOf(txtWholeUOM.Text, txtWholeQty.Text, Part) Then Exit Sub
        Total = Part
        If Not LuomQtyOf(txtLooseUOM.Text, txtLooseQty.Text, Part) Then Exit Sub
        Total = Total + Part
        txtLuomQty.Text = Total.ToString
    End Sub

    ''' <summary>
    ''' Converts one quantity in one UOM to the lowest unit by calling the same procedure as
    ''' Calculate, keeping only its lowest-unit output and discarding the whole and loose outputs.
    ''' Returns False only when the procedure reports an error.
    ''' </summary>
    Private Function LuomQtyOf(ByVal InUOM As String, ByVal InQty As String, ByRef OutLUOMQty As Decimal) As Boolean
        Dim WholeUOM As String = InUOM
        Dim WholeQty As Decimal = 0
        Dim LooseUOM As String = InUOM
        Dim LooseQty As Decimal = 0
        Dim LowestUOM As String = ""
        Dim ReturnValue As Integer

        ' The output is zeroed first so that the early return below adds 0 to the caller's total.
        OutLUOMQty = 0
        ' An empty UOM or a zero quantity counts as nothing and skips the procedure call. For
        ' example, a loose quantity of 0 leaves the total equal to the whole part.
        If InUOM = "" Or CDbl2(InQty) = 0 Then
            Return True
        End If
        ' Client and item come from the current text boxes rather than the values Calculate used,
        ' so editing them between the two steps changes which item is converted.
        ReturnValue = SP_RF3_CALC_WHOLE_LOOSE(txtClient.Text, txtItemNo.Text, InUOM, CDec(CDbl2(InQty)), WholeUOM, WholeQty, LooseUOM, LooseQty, LowestUOM, OutLUOMQty)
        If ReturnValue <> 0 Then
            Sound_Error()
            ErrorMsgBox("Error : " & ReturnValue.ToString & vbNewLine & vbNewLine & "Cannot convert " & InQty & " " & InUOM & ".", Me.Text)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' This also clears the lowest-unit UOM. CalculateLuomQty never refills it, so it stays blank
    ''' until the next Calculate.
    ''' </summary>
    Private Sub ClearResults()
        txtWholeUOM.Text = ""
        txtWholeQty.Text = ""
        txtLooseUOM.Text = ""
        txtLooseQty.Text = ""
        txtLuomUOM.Text = ""
        txtLuomQty.Text = ""
    End Sub

#Region "Control Events"

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        m_LastActiveControlName = CType(sender, System.Windows.Forms.Button).Name
        g_frmPopup.PopupClient(Me, txtClient, txtItemNo, g_UserProfile.UserID, "")
    End Sub

    Private Sub txtClient_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyUp
        BoldOff(txtClient)
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtClient)
            Process_txtClient_KeyUp_Event(txtClient, txtItemNo, m_ClientInfo, Me)
        End If
    End Sub

    Private Sub txtItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemNo.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtItemNo)
            ' Entry order is item, then quantity, then UOM. Enter on the UOM runs Calculate, so
            ' the quantity must be typed before the UOM.
            SetFocusTextbox(txtInQty, False)
        End If
    End Sub

    Private Sub txtInQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInQty.KeyUp
        If e.KeyCode = Keys.Enter Then
            SetFocusTextbox(txtInUOM, False)
        End If
    End Sub

    Private Sub txtInUOM_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInUOM.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessText2(txtInUOM)
            Calculate()
        End If
    End Sub

    Private Sub txtWholeQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWholeQty.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter on the whole quantity recomputes the total and moves to the loose quantity.
            ' Enter on the loose quantity recomputes again without moving.
            CalculateLuomQty()
            SetFocusTextbox(txtLooseQty, False)
        End If
    End Sub

    Private Sub txtLooseQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLooseQty.KeyUp
        If e.KeyCode = Keys.Enter Then
            CalculateLuomQty()
        End If
    End Sub

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        Calculate()
    End Sub

    ''' <summary>
    ''' On this screen the first menu item and PanelA close the form instead of clearing it, which
    ''' returns control to the screen that opened it.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Calculate()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        Me.Close()
    End Sub

    Private Sub PanelB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelB.Click
        Calculate()
    End Sub

#End Region

End Class
