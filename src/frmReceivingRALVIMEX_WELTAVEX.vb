' Holds the designer half of a Windows CE form: index constants for its tab pages and detail list
' view columns, per-form state fields, the control fields, and construction and disposal. The
' constructor builds the controls through InitializeComponent, so no control field should be
' touched before it returns. Until then, every WithEvents field is Nothing. Dispose frees the
' components container and then always passes control to the base Form.
Imports System.Data.SqlServerCe
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ControlLibrary.WMSExtensions
Imports WMS_RF3_ControlLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReceivingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

#Region "Constants"
    ''' <summary>
    ''' Tab page indexes count from 0 and run in page order, so they only line up if the pages stay
    ''' in this order in the tab control.
    ''' </summary>
    Private Const TAB_HEADER As Integer = 0
    Private Const TAB_DETAILS As Integer = 1
    Private Const TAB_TRX As Integer = 2
    Private Const TAB_HISTORY As Integer = 3
    Private Const TAB_UNDO As Integer = 4
    Private Const TAB_SERIALS As Integer = 5
    Private Const TAB_UNUSED As Integer = 6

    'listview column numbers
    Private Const D_LV_SN As Integer = 0
    ''' <summary>
    ''' Column positions within a detail list view row. Position 0 is the item's own Text, and the
    ''' others are SubItems indexes, so these values must follow the order the columns are added.
    ''' </summary>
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

#Region "Class-wide Variables"

    ''' <summary>
    ''' State kept between event handlers for the life of the form; none of it is shared with other
    ''' form instances.
    ''' </summary>
    Private m_LastActiveControlName As String
    Private CurrentPalletCartonCount As Integer
    Private CurrentPalletNo As String
    Private CurrentPalletStatus As String
    Private UOM As String = ""
    ''' <summary>
    ''' Starts True, unlike the other Boolean flags here, which all start False.
    ''' </summary>
    Private m_btabDetail_Dirty As Boolean = True
    ''' <summary>
    ''' Starts at 0, the header page, so the tracked page matches a tab control that opens on its
    ''' first page.
    ''' </summary>
    Private CurrentTabControlPage As Integer = frmReceivingRALVIMEX_WELTAVEX.TAB_HEADER
    Private m_bASNCompleted As Boolean = False
    Private m_bPOCompleted As Boolean = False
    Private m_PalletLabelMode As String = ""
    Private m_PalletLabelName As String = ""
    Private m_CartonLabelMode As String = ""
    Private m_CartonLabelName As String = ""
    Private m_bReceiptHeaderChanged As Boolean = False
    Private m_D_Grade As String = ""
    Private m_T_PreviousGrade As String = ""

    ''' <summary>
    ''' Each info object exists from construction with empty arguments, so these fields hold objects
    ''' rather than Nothing before real values are loaded.
    ''' </summary>
    Private m_ReceiptHeader As New clsReceiptHeader("", "")
    Private m_ProductInfo As New clsProductInfo("", "", 15)
    Private m_ClientInfo As New clsClientInfo()
    Private m_CartonInfo As New clsCartonInfo("", "", "")

#End Region

    ''' <summary>
    ''' InitializeComponent must run first because it creates every control referenced by the fields
    ''' below.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, meaning Dispose was called
        ' directly rather than from finalization. The Nothing check covers a form with no designer
        ' components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to this menu.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' WithEvents lets handlers use Handles clauses. Assigning a new control to one of these fields
    ''' moves those handlers onto it.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabHeader As System.Windows.Forms.TabPage
    Friend WithEvents tabDetail As System.Windows.Forms.TabPage
    Friend WithEvents tabHistory As System.Windows.Forms.TabPage
    Friend WithEvents lvwTH_Listview As System.Windows.Forms.ListView
    Friend WithEvents Label5 As CSLabel
    Friend WithEvents btnH_ReceiptNo As CSButton
    Friend WithEvents btnH_Client As CSButton
    Friend WithEvents Label6 As CSLabel
    Friend WithEvents Label7 As CSLabel
    Friend WithEvents lvwD_Listview As System.Windows.Forms.ListView
    Friend WithEvents ColumnLineNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabTrx As System.Windows.Forms.TabPage
    Friend WithEvents ColumnItemNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnUOM As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnQtyReq As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnD_Refresh As CSButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnT_Add As CSButton
    Friend WithEvents Label11 As CSLabel
    ''' <summary>
    ''' Quantity entry uses a NumericTextBox, while the other text boxes on the form do not.
    ''' </summary>
    Friend WithEvents txtT_Qty As NumericTextBox
    Friend WithEvents Label1 As CSLabel
    Friend WithEvents Label4 As CSLabel
    Friend WithEvents btnT_NewPallet As CSButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As CSLabel
    Friend WithEvents Label13 As CSLabel
    Friend WithEvents btnT_ClosePallet As CSButton
    Friend WithEvents txtTH_Qty As CSTextBox
    Friend WithEvents Label14 As CSLabel
    Friend WithEvents Label16 As CSLabel
    Friend WithEvents Label15 As CSLabel
    Friend WithEvents Label18 As CSLabel
    Friend WithEvents lblTH_UOM As CSLabel
    Friend WithEvents cboD_ItemDisplayMode As System.Windows.Forms.ComboBox
    Friend WithEvents tabUndo As System.Windows.Forms.TabPage
    Friend WithEvents lblD_UOM As CSLabel
    Friend WithEvents Label20 As CSLabel
    Friend WithEvents txtD_QtyRcvd As CSTextBox
    Friend WithEvents Label22 As CSLabel
    Friend WithEvents Label23 As CSLabel
    Friend WithEvents txtD_QtyReq As CSTextBox
    Friend WithEvents ColumnQtyRcv As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnBatch As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label24 As CSLabel
    Friend WithEvents txtD_QtyBal As CSTextBox
    Friend WithEvents btnD_Select As CSButton
    Friend WithEvents cboU_PalletNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As CSLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnU_Remove As CSButton
    Friend WithEvents Label27 As CSLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents txtH_Status As UpperCaseTextBox
    Friend WithEvents txtH_ReceiptNo As UpperCaseTextBox
    Friend WithEvents txtH_Client As UpperCaseTextBox
    Friend WithEvents txtH_Supplier As UpperCaseTextBox
    Friend WithEvents Label2 As CSLabel
    Friend WithEvents txtU_PalletStatus As UpperCaseTextBox
    Friend WithEvents Label34 As CSLabel
    Friend WithEvents lblT_UnclosePallets As CSLabel
    Friend WithEvents Label35 As CSLabel
    Friend WithEvents txtH_ReceiptType As UpperCaseTextBox
    ''' <summary>
    ''' InputPanel is the Windows CE soft input panel, which shows and hides the on-screen keyboard.
    ''' </summary>
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel

End Class
