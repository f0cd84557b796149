' Declares the relocate form's designer controls, tab-page and list-view column constants, and the
' module-level state that tracks one relocation. That state covers a mobile pallet and mobile
' location, source and destination locations with their stock records, and pallet, serial,
' product, client, SKU and carton info. It also holds label and print settings and the current and
' previous tab pages. The constructor builds the controls, and Dispose releases the component
' container before the base form disposes.
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRelocate2
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    ''' <summary>
    ''' InitializeComponent must run first so that every WithEvents control exists before any other
    ''' code touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container stays Nothing when the designer added nothing that needs
        ' disposal, so the check is needed. When disposing is False, the call comes from
        ' finalization and the container is left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs on both paths, whether or not the container was disposed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents txtAP_SourcePalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtAP_SourceLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnAP_SourcePalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnAP_SourceLocation As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabPickedItems As System.Windows.Forms.TabPage
    Friend WithEvents txtPI_MobilePalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblPI_MobilePalletNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwPI_Listview As System.Windows.Forms.ListView
    Friend WithEvents tabStopRelocate As System.Windows.Forms.TabPage
    Friend WithEvents btnSp_EndRelocate As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnSp_DestLocation As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtSp_DestLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents tabStartRelocate As System.Windows.Forms.TabPage
    Friend WithEvents btnSt_BeginRelocate As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblSt_MobileLocation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblSt_Warehouse As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtSt_Warehouse As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtSt_MobileLocationStatus As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtSt_MobileLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblSt_MobileLocationStatus As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents CsLabel2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel

#End Region


    '' Tab Control page numbers  (These do not equal the visual order of the tab pages)

    Private Const TAB_START As Int32 = 0
    ''' <summary>
    ''' These are TabControl page indexes, not positions on screen, so a page can be found by index
    ''' whatever order the pages appear in.
    ''' </summary>
    Private Const TAB_STOP As Int32 = 1

    Private Const TAB_PICKED_ITEMS As Int32 = 2
    Private Const TAB_ADD_PALLET As Int32 = 3
    Private Const TAB_ADD_SKU As Int32 = 4
    Private Const TAB_ADD_SERIAL As Int32 = 5
    Private Const TAB_ADD_CARTON As Int32 = 6
    ''' <summary>
    ''' TAB_LAST takes TAB_ADD_SERIAL's value, 5, while TAB_ADD_CARTON is numbered 6.
    ''' </summary>
    Private Const TAB_LAST As Int32 = TAB_ADD_SERIAL


    '' column order in main listview

    Private Const TC_LV_SN As Int32 = 0
    ''' <summary>
    ''' These are zero-based column indexes: column 0 holds the serial number and column 1 the
    ''' carton number.
    ''' </summary>
    Private Const TC_LV_CARTON_NO As Int32 = 1

    '' module - level varibles

    Private m_MobilePalletNo As String = ""
    ''' <summary>
    ''' Each info object is created here with empty-string arguments, so the field holds an object
    ''' rather than Nothing from construction onward.
    ''' </summary>
    Private m_MobilePalletInfo As New clsPalletInfo("")
    Private m_MobileLocation As New clsLocation

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Private m_InProgressFlag As Boolean = False
    Private m_LastActiveControlName As String
    Private m_CartonLabelMode As String
    Private m_CartonLabelName As String
    Private m_PalletLabelMode As String
    Private m_PalletLabelName As String
    Private m_PrintMode As String

    '' Location information for the pallet 
    Private m_SourceLocation As New clsLocation
    Private m_DestinationLocation As New clsLocation

    '' locn_stock_dest table for the pallet 
    Private m_SourceLocationStockInfo As New clsLocationStockInfo("", "", "")
    ''' <summary>
    ''' The source and destination each have their own stock record, so data for the two ends of a
    ''' move is kept apart.
    ''' </summary>
    Private m_DestinationLocationStockInfo As New clsLocationStockInfo("", "", "")

    ''' source
    Private m_SourcePalletInfo As New clsPalletInfo("")
    ''' <summary>
    ''' The source keeps two pallet info objects, and the destination below also keeps two, one with
    ''' the suffix _I and one with _S.
    ''' </summary>
    Private m_SourcePalletInfo_S As New clsPalletInfo("")

    '' destination
    Private m_DestinationPalletInfo_I As New clsPalletInfo("")
    Private m_DestinationPalletInfo_S As New clsPalletInfo("")

    Private m_SerialInfo As New clsSerialInfo("", "", "", "")
    Private m_ProductInfo As New clsProductInfo("", "", 15)
    Private m_ClientInfo As New clsClientInfo
    Private m_SkuInfo As New clsSkuInfo("", "")
    Private m_CartonInfo As New clsCartonInfo("", "", "")

    '' tab control page for screen

    Private m_CurrentTabControlPage As Int32 = TAB_START
    ''' <summary>
    ''' The current and previous pages both start at TAB_START, index 0, so the two are equal until
    ''' the page changes.
    ''' </summary>
    Private m_PreviousTabControlPage As Int32 = TAB_START
    ''' <summary>
    ''' Both flags start False.
    ''' </summary>
    Private m_RefreshFlag_TabPickedItems As Boolean = False
    Private m_CalledFromPickItemButton As Boolean = False

End Class
