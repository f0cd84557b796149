Imports WMS_RF3.clsGlobal
Imports WMS_RF3_ClassLibrary
Imports NetworkPrintingHelper
Imports System
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Runtime.InteropServices
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3.clsGlobal.SPText

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReceivingReturnsRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabHeader As System.Windows.Forms.TabPage
    Friend WithEvents tabDetail As System.Windows.Forms.TabPage
    Friend WithEvents tabHistory As System.Windows.Forms.TabPage
    Friend WithEvents lvwTH_Listview As System.Windows.Forms.ListView
    Friend WithEvents Label5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnH_ReceiptNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_Client As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label7 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwD_Listview As System.Windows.Forms.ListView
    Friend WithEvents ColumnLineNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabTrx As System.Windows.Forms.TabPage
    Friend WithEvents ColumnItemNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnUOM As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnQtyReq As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnD_Refresh As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnT_Add As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label11 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_Qty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents Label1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnT_NewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label13 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnT_ClosePallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTH_Qty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label14 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label16 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label15 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label18 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblTH_UOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents cboD_ItemDisplayMode As System.Windows.Forms.ComboBox
    Friend WithEvents tabUndo As System.Windows.Forms.TabPage
    Friend WithEvents lblD_UOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label20 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyRcvd As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label22 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label23 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyReq As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents ColumnQtyRcv As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnBatch As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label24 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyBal As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnD_Select As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents cboU_PalletNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnU_Remove As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label27 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents txtH_Status As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtH_ReceiptNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtH_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtH_Supplier As WMS_RF3_ControlLibrary.UpperCaseTextBox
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
    Friend WithEvents txtH_PONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnH_PONo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label25 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents dtpH_ExpReceiptDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnH_CloseReceipt As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_Get As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnT_ViewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_NewReceiptNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label9 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label10 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label12 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_CartonRcvdWeight As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label19 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_ASNQtyReq As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtT_ASNQtyRcvd As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtD_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents Label31 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label21 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label32 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents Label26 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtU_Qty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtU_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label29 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtU_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label28 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label17 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTH_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents tabSerials As System.Windows.Forms.TabPage
    Public WithEvents txtZ_KeyboardSink As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblT_ASNQtyRcvd As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnT_Grade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnT_FindPutawayLocation As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnT_PopupPickface As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnU_ReopenPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtU_LastCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label8 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtU_PalletStatus As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label34 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_ReceiptType As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label35 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblT_UnclosePallets As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnS_CartonDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnS_NewCartonNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents cboS_SerialNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents lblOrigPltNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label36 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label37 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnS_Remove As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_SerialCount As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnS_Add As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnS_AddCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents txtS_ItemNo As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label38 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label39 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS_SerialStatus As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label40 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnT_Serials As WMS_RF3_ControlLibrary.CSButton
    Private WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel

#Region " Local Constants and Enumerations "

#If Not WINDOWSCE_DESIGNER Then


#Region " For Panel "
    ''' <summary>
    ''' These values are page positions in TabControl1, starting at zero. Each must keep matching
    ''' where its page sits, so reordering, adding or removing a page means updating them. Like
    ''' everything under WINDOWSCE_DESIGNER, they are left out when that symbol is defined, so any
    ''' code that uses them has to be inside the same conditional or it will not compile.
    ''' </summary>
    Private Const TAB_HEADER As Integer = 0
    Private Const TAB_DETAILS As Integer = 1
    Private Const TAB_TRX As Integer = 2
    Private Const TAB_HISTORY As Integer = 3
    Private Const TAB_UNDO As Integer = 4
    Private Const TAB_SERIALS As Integer = 5
    Private Const TAB_UNUSED As Integer = 6
#End Region

#Region " For Listview: lvwD_Listview"
    ''' <summary>
    ''' Subitem positions for each row of lvwD_Listview, from 0 to 9. A row has to carry all ten
    ''' subitems in this order, or reading a column by these indexes gets the wrong value or goes
    ''' out of range.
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
#End Region

#End If

#End Region

#Region "Local Variables"

#If Not WINDOWSCE_DESIGNER Then

#Region " Local Variables "

    ''' <summary>
    ''' Left unset, so this is Nothing until first assigned, and string calls on it must allow for
    ''' that.
    ''' </summary>
    Private m_LastActiveControlName As String

    ''' <summary>
    ''' The count starts at 0. The pallet number and status start as Nothing, not "", so an
    ''' empty-string test alone does not show that no pallet is current.
    ''' </summary>
    Private CurrentPalletCartonCount As Integer
    Private CurrentPalletNo As String
    Private CurrentPalletStatus As String

    ''' <summary>
    ''' Starts as "" rather than Nothing, so it can be compared or joined before any unit of measure
    ''' is loaded.
    ''' </summary>
    Private UOM As String = "" 'New in v1.4.5

    ''' <summary>
    ''' Starts True, so the detail tab counts as out of date before any load has run.
    ''' </summary>
    Private m_btabDetail_Dirty As Boolean = True

    ''' <summary>
    ''' Starts on the header page; it holds one of the TAB_ values above.
    ''' </summary>
    Private CurrentTabControlPage As Integer = TAB_HEADER

    Private m_bASNCompleted As Boolean = False
    Private m_bPOCompleted As Boolean = False

    Private m_PalletLabelMode As String = ""
    Private m_PalletLabelName As String = ""

    Private m_CartonLabelMode As String = ""
    Private m_CartonLabelName As String = ""

    'RMA-003 added START
    Dim m_ReturnCartonNo As String = ""
    ''' <summary>
    ''' Dim at class level makes these fields Private, the same as the ones declared with Private.
    ''' They start as "" so they can be compared before anything is scanned.
    ''' </summary>
    Dim m_ReturnCartonItemNo As String = ""
    'RMA-003 added END

    'GRADE-001 START
    Dim m_D_Grade As String = ""
    ''' <summary>
    ''' Both grades start as "", so a first grade entered always differs from the previous one.
    ''' </summary>
    Dim m_T_PreviousGrade As String = ""
    'GRADE-001 END

    Dim m_ProductInfo As New clsProductInfo("", "", 15)
    ''' <summary>
    ''' These objects are made once per form instance by field initialisers, which run before
    ''' InitializeComponent in New. They are reused for every entry on this screen, not recreated
    ''' each time.
    ''' </summary>
    Dim m_ClientInfo As New clsClientInfo()
#End Region

#End If

#End Region

    ''' <summary>
    ''' InitializeComponent creates every control declared above, and until it runs they are
    ''' Nothing. Any setup that touches controls has to come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing when the form holds no designer components. It is released
        ' only when disposing is True, so the finalizer path never touches other managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether disposing is True or False, so the form's own window and resources are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
