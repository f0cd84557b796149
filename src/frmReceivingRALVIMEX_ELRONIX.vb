' Declares the controls and the working state of a Windows CE receiving form that is split across
' tab pages, as one part of a partial class. Constants give the tab page indices and the list view
' column positions, and private fields hold the pallet, carton, grade, label and completion state.
' All of this is shared by the form's other members. The constructor builds the controls, and
' Dispose releases the component container before the base form's resources.
Imports WMS_RF3_ClassLibrary.modCommonVB
Imports WMS_RF3_ClassLibrary.CLEnumerations
Imports WMS_RF3_ClassLibrary.WMS_Data.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReceivingRALVIMEX_ELRONIX
    Inherits System.Windows.Forms.Form

#Region " Variables "
    ''' <summary>
    ''' Container for non-control components. It may stay Nothing when none are added, which is why
    ''' Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As MainMenu
    ''' <summary>
    ''' WithEvents lets Handles clauses anywhere in the partial class bind to these controls'
    ''' events. Friend makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents txtT_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtT_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtT_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents cboT_PalletNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents txtT_PalletCartonCount As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtT_LastCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTH_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTH_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTH_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtH_DocRefNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtD_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtU_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtU_LastCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtH_PONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnH_PONo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label25 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents dtpH_ExpReceiptDate As DateTimePicker
    Friend WithEvents btnH_CloseReceipt As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_Get As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnT_ViewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label9 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label19 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_ASNQtyReq As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtT_ASNQtyRcvd As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtD_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents Label31 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label32 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents txtT_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnT_Grade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnT_FindPutawayLocation As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnT_PopupPickface As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtR_OuterCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Panel_R As Panel
    Friend WithEvents txtR_InnerCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnR_AddInnerCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtR_OuterCartonQty As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwR_InnerCartonList As System.Windows.Forms.ListView
    Friend WithEvents btnR_CreateOuterCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnR_CloseOuterCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtR_InnerCartonQty As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblR_UOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnR_RemoveInnerCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblT_UnclosePallets As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_ASNQtyBal As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnT_CreateOuterCarton As WMS_RF3_ControlLibrary.CSButton
    ''' <summary>
    ''' Soft input panel from the Windows CE forms library, used to show or hide the on-screen
    ''' keyboard.
    ''' </summary>
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel

    ''' <summary>
    ''' Tab page indices compared against CurrentTabControlPage and PreviousTabControlPage. TAB_UNDO
    ''' and TAB_UNUSED both equal 5, so a test against either one matches the same page.
    ''' </summary>
    Private Const TAB_HEADER As Integer = 0 'WES001
    Private Const TAB_DETAILS As Integer = 1 'WES001
    Private Const TAB_TRX As Integer = 2
    Private Const TAB_REPACK As Integer = 3
    Private Const TAB_HISTORY As Integer = 4
    Private Const TAB_UNDO As Integer = 5
    Private Const TAB_SERIALS As Integer = 6 'WW-527
    Private Const TAB_UNUSED As Integer = 5
    ''' <summary>
    ''' Consecutive column positions 0 through 9, one per value in a detail list view row. Adding a
    ''' column in the middle means renumbering every constant after it.
    ''' </summary>
    Private Const D_LV_SN As Integer = 0
    Private Const D_LV_ITEM_NO As Integer = 1
    Private Const D_LV_QTY_REQ As Integer = 2
    Private Const D_LV_QTY_RCVD As Integer = 3
    Private Const D_LV_QTY_BAL As Integer = 4
    Private Const D_LV_UOM As Integer = 5
    Private Const D_LV_GRADE As Integer = 6
    Private Const D_LV_LOT_NO As Integer = 7
    Private Const D_LV_BATCH_NO As Integer = 8
    Private Const D_LV_ITEM_DESCRIPTION As Integer = 9

    Private m_bD_Expanded As Boolean = False
    Private m_LastActiveControlName As String

    ''' <summary>
    ''' The current pallet number and its running carton count, kept together for the selected
    ''' pallet.
    ''' </summary>
    Private CurrentPalletCartonCount As Integer
    Private CurrentPalletNo As String

    Private UOM As String = ""
    ''' <summary>
    ''' Starts True, so the detail state is treated as needing a refresh before anything has cleared
    ''' the flag.
    ''' </summary>
    Private m_btabDetail_Dirty As Boolean = True

    ''' <summary>
    ''' Both start at TAB_HEADER (0), so before any tab change the current and previous page compare
    ''' as equal.
    ''' </summary>
    Private CurrentTabControlPage As Integer = TAB_HEADER
    Private PreviousTabControlPage As Integer = TAB_HEADER

    Private m_bASNCompleted As Boolean = False
    Private m_bPOCompleted As Boolean = False

    ''' <summary>
    ''' Label modes and names start as empty strings rather than Nothing, so string comparisons on
    ''' them are valid before any value is assigned.
    ''' </summary>
    Private m_PalletLabelMode As String = ""      'WSAA-659
    Private m_PalletLabelName As String = ""      'WSAA-659
    Private m_CartonLabelMode As String = ""      'WSAA-659
    Private m_CartonLabelName As String = ""      'WSAA-659

    ''' <summary>
    ''' These objects are created by field initializers, which in Visual Basic run before the
    ''' constructor body. They are therefore never Nothing by the time InitializeComponent or any
    ''' event handler uses them.
    ''' </summary>
    Private m_OuterCartonInfo As New clsOuterCartonInfo("", "")
    Private m_InnerCartonInfo As New clsCartonInfo("", "", "")
    Private m_CartonInfo As New clsCartonInfo("", "", "")
    Private m_ClientInfo As New clsClientInfo

    ''' <summary>
    ''' A class-level Dim is Private. These hold the grade chosen on the detail tab and the grade
    ''' that was in effect before the latest transaction-tab change.
    ''' </summary>
    Dim m_D_Grade As String = ""
    Dim m_T_PreviousGrade As String = ""        'WSAA-1201

    Private m_RefreshInnerCartonListView As Boolean = False

    Private m_ProductInfo As New clsProductInfo("", "", 15)
    Private m_OuterCartonSerialLimit As Integer

    Private m_OuterCartonInnerCartonLimit As Integer
    Private m_OuterUOMChildQty As Integer
#End Region

    ''' <summary>
    ''' Building the controls here makes every WithEvents field above available as soon as
    ''' construction finishes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' When disposing is True the call came from Dispose(), so managed components are released.
    ''' When it is False, only the base class runs. MyBase.Dispose is called on both paths so the
    ''' form's own handles are freed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
