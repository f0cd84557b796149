' Declares the controls and starting state of a Windows CE picking form built from tab pages, with
' fields for header, detail, transaction, history and undo entry, plus a soft input panel. The
' constructor builds the controls, and Dispose releases the component container before handing off
' to the base form. Integer constants name the tab positions. The remaining fields hold
' per-instance state: expansion and dirty flags, the current tab, pallet numbers, a print list and
' copy count, label settings and info objects created once when the form is constructed.
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary.modMain
Imports WMS_RF3_ClassLibrary.modMain.structConnect
Imports WMS_RF3_ClassLibrary.modPrinting
Imports WMS_RF3_ClassLibrary.clsLookup
Imports WMS_RF3_ClassLibrary.clsUtility
Imports WMS_RF3_ClassLibrary.clsTrx_Picking
Imports WMS_RF3_ClassLibrary.clsTrx_MiscReceipt
Imports WMS_RF3_ClassLibrary.clsUserArea
Imports WMS_RF3_ClassLibrary.clsRFLine
Imports WMS_RF3_ClassLibrary.clsWarehouse
Imports WMS_RF3_ClassLibrary.clsSalesOrder
Imports WMS_RF3_ClassLibrary.clsPalletInfo
Imports WMS_RF3_ClassLibrary.clsTrx_Pallet
Imports WMS_RF3_ClassLibrary.clsTrx_SerialLot
Imports WMS_RF3_ClassLibrary.clsTrx_CycleCount
Imports WMS_RF3_ClassLibrary.clsItem
Imports WMS_RF3_ClassLibrary.modWorkOrder
Imports WMS_RF3_ClassLibrary.clsSerialInfo
Imports WMS_RF3_ClassLibrary.clsCartonInfo
Imports System.Data.SqlClient
Imports NetworkPrintingHelper
Imports WMS_RF3_ClassLibrary.clsGlobalVariables
Imports WMS_RF3_ClassLibrary.clsClientInfo
Imports WMS_RF3_ControlLibrary.UtilFunc

Partial Public Class frmPickingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Field initializers further down, such as the info objects and the print list, run before
    ''' this body, so they already exist when InitializeComponent starts. Every WithEvents control
    ''' field stays Nothing until InitializeComponent assigns it, so nothing may touch a control
    ''' before that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Required for Windows Form Designer support
    Private mainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Declaring controls WithEvents lets methods bind to them through Handles clauses; assigning a
    ''' new control to one of these fields moves those handlers to the new instance and detaches
    ''' them from the old one.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The TabControl holds the pages declared below; its SelectedIndex is zero-based, which is the
    ''' same numbering the TAB_ constants use.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabHeader As System.Windows.Forms.TabPage
    Friend WithEvents btnH_Client As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_WONo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label8 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_Customer As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label9 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label10 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents tabTrx As System.Windows.Forms.TabPage
    Friend WithEvents tabTrxHistory As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblTH_UOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTH_Qty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblTH_SCPType As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwTH_Listview As System.Windows.Forms.ListView
    Friend WithEvents tabDetail As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label25 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents TextBox1 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblD_UOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label27 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents TextBox7 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label29 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label30 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents TextBox8 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents TextBox21 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents TextBox22 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Button2 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lvwD_Listview As System.Windows.Forms.ListView
    Friend WithEvents btnD_Expand As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label24 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyBal As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyPicked As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label21 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label22 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label23 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyReq As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents cboReceiptItemDisplayMode As System.Windows.Forms.ComboBox
    Friend WithEvents btnD_Refresh As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents dtpH_DlvrDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtH_WONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtH_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtH_Status As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtT_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTH_WONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTH_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTH_SCPNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtD_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnH_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_Get As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents tabUnused As System.Windows.Forms.TabPage
    Friend WithEvents txtT_LastBatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label20 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label15 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label28 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtD_Zone As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtD_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label11 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label17 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_LastCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtT_LastQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label18 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_LastItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label19 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_PickedCartonCount As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label31 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents cboT_PackPalletNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents btnT_NewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblT_WOUOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label32 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_WOQtyOpen As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtT_SerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    ''' <summary>
    ''' Radio buttons that share a parent container are mutually exclusive in WinForms, so if these
    ''' three sit in the same container, checking one clears the other two.
    ''' </summary>
    Friend WithEvents rbT_SerialNo As System.Windows.Forms.RadioButton
    Friend WithEvents txtT_PackPalletQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label12 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnCartonDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label13 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_CartonQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtT_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents rbT_CartonNo As System.Windows.Forms.RadioButton
    Friend WithEvents btnT_Pick As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents rbT_PalletNo As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_PalletQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnPalletDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtT_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents chkD_Expand As System.Windows.Forms.CheckBox
    Friend WithEvents btnD_Select As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents chkT_CartonAutoPick As System.Windows.Forms.CheckBox
    Friend WithEvents chkT_PalletAutoPick As System.Windows.Forms.CheckBox
    Friend WithEvents tabUndo As System.Windows.Forms.TabPage
    Friend WithEvents btnU_UnPick As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents pnlU_Input As System.Windows.Forms.Panel
    Friend WithEvents lblU_PalletNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblU_CartonNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblU_SerialNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblU_PalletQty As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtU_PalletQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtU_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblU_CartonQty As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtU_CartonQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtU_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtU_SerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label34 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_CustomerName As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents btnT_Reprint As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtU_PackPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnT_CloseWO As WMS_RF3_ControlLibrary.CSButton
    ''' <summary>
    ''' The InputPanel is the Windows CE soft keyboard; setting its Enabled property shows or hides
    ''' it on the device screen.
    ''' </summary>
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call, not for finalization, so managed
        ' components are released only on that path.
        If disposing Then
            ' The container can be Nothing when no components were added to it; this check avoids
            ' a NullReferenceException in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This call sits outside both Ifs so the base form always releases its own resources,
        ' whichever path reached here.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' The container that Dispose above releases when disposing is True.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region

#Region " Variable Declarations "

    ''' <summary>
    ''' Zero-based tab positions, numbered the way TabControl.SelectedIndex counts. Each value holds
    ''' only while the pages keep that order, so reordering pages means renumbering these.
    ''' </summary>
    Private Const TAB_HEADER As Integer = 0
    Private Const TAB_DETAILS As Integer = 1
    Private Const TAB_TRX As Integer = 2
    Private Const TAB_HISTORY As Integer = 3
    Private Const TAB_UNDO As Integer = 4

    ''' <summary>
    ''' Set one past the contiguous 0 to 4 range, so a check for indexes 0 through 4 leaves this
    ''' page out.
    ''' </summary>
    Private Const TAB_UNUSED As Integer = 5

    ''' <summary>
    ''' Starts False, so the form begins in the collapsed state until something sets it.
    ''' </summary>
    Private bD_Expanded As Boolean = False
    ''' <summary>
    ''' Has no initializer, so it starts as Nothing rather than "". VB's = "" comparison treats
    ''' Nothing as empty, but calling .Length or another member on it would throw.
    ''' </summary>
    Private m_LastActiveControlName As String
    ''' <summary>
    ''' Integer fields default to 0, so the count starts at zero for each new form instance.
    ''' </summary>
    Private CurrentPickCount As Integer
    ''' <summary>
    ''' Kept as a String so the leading zero survives; as a number, "01" would become 1.
    ''' </summary>
    Private Grade As String = "01"
    Private UOM As String = ""

    ''' <summary>
    ''' Starts True, so the detail state counts as stale until some code clears the flag.
    ''' </summary>
    Private btabDetail_Dirty As Boolean = True

    ''' <summary>
    ''' 0 matches TAB_HEADER, so the tracked page begins as the header tab.
    ''' </summary>
    Private CurrentTabControlPage As Integer = 0

    ''' <summary>
    ''' Both start as "" rather than Nothing, so string members can be called on them safely before
    ''' any assignment.
    ''' </summary>
    Private LastPackedPallet As String = ""
    Private CurrentPalletNo As String = ""
    ''' <summary>
    ''' Dim at class level is Private. ArrayList stores Object, so entries read back need casting,
    ''' and each form instance gets its own list.
    ''' </summary>
    Dim PackPalletPrintedList As New ArrayList
    ''' <summary>
    ''' Starts at 1 copy.
    ''' </summary>
    Private PackPalletPrintCopies As Integer = 1

    ''' <summary>
    ''' Mode and name both start empty until something assigns them.
    ''' </summary>
    Private m_PalletLabelMode As String = ""
    Private m_PalletLabelName As String = ""
    ''' <summary>
    ''' The four info objects are created per form instance as field initializers, ahead of the
    ''' constructor body. Each field then holds that same object for the form's lifetime unless code
    ''' reassigns it.
    ''' </summary>
    Private m_PalletInfo As New clsPalletInfo("")
    Private m_SerialInfo As New clsSerialInfo("", "", "", "")
    Private m_CartonInfo As New clsCartonInfo("", "", "")
    Private m_ClientInfo As New clsClientInfo

#End Region

End Class
