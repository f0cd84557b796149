' Declares the controls and form-level state of a stock count quantity recording screen on a
' Windows CE device. The controls are a tab control with a header page, three list views with
' three back buttons, text and combo boxes for location, pallet, carton, serial, batch and
' quantity entry, and a soft input panel. Integer constants name the tab page positions and the
' column positions of a 29-column list view layout. Private fields hold the current and previous
' tab page, list view selection and record numbers, and product, client, location and SKU objects
' created with the form. Importing clsProductInfo and clsStockCount lets their shared members and
' nested types be used without qualification.
Imports WMS_RF3.clsProductInfo
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ClassLibrary.clsStockCount

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStockCountQtyRecording
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so a Handles clause cannot bind to the main menu itself; its
    ''' items MenuItem1 and MenuItem2 are WithEvents and can carry handlers.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabHeader As System.Windows.Forms.TabPage
    Friend WithEvents PanelT_Add As System.Windows.Forms.Panel
    Friend WithEvents Label3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblTH_SCPType As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwS_Listview As System.Windows.Forms.ListView
    Friend WithEvents Button1 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents TextBox1 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents TextBox7 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents TextBox8 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents TextBox21 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents TextBox22 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Button2 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lvwC_Listview As System.Windows.Forms.ListView
    Friend WithEvents Label24 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label21 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label22 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label23 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents cboReceiptItemDisplayMode As System.Windows.Forms.ComboBox
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents txtS_SerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtS_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtS_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnH_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_Get As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtT_LastBatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label20 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label15 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label28 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtT_LastQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label18 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_LastItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label19 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_PickedCartonCount As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label31 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_CartonCount As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label12 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnT_CartonDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label13 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_CartonQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents cboT_CartonNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents btnT_Add As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtT_SerialCount As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label7 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnT_StopRecording As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtT_LastCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label14 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnC_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnS_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnP_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lvwP_Listview As System.Windows.Forms.ListView
    Friend WithEvents Label4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label10 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label16 As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' Microsoft.WindowsCE.Forms.InputPanel is the device's on-screen keyboard; WithEvents lets a
    ''' handler react to its EnabledChanged event when it opens or closes.
    ''' </summary>
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel

#Region "Constants & Variables"
    ''' <summary>
    ''' Zero-based tab page positions in display order; TAB_LAST equals TAB_ATTRIBUTE4, so a range
    ''' from TAB_STKTAKE to TAB_LAST covers seven pages.
    ''' </summary>
    Private Const TAB_STKTAKE As Integer = 0
    Private Const TAB_HEADER As Integer = 1
    Private Const TAB_TRX As Integer = 2
    Private Const TAB_ATTRIBUTE1 As Integer = 3
    Private Const TAB_ATTRIBUTE2 As Integer = 4     ' item & pack details
    Private Const TAB_ATTRIBUTE3 As Integer = 5     ' user define fields 1-5
    Private Const TAB_ATTRIBUTE4 As Integer = 6     ' line remark
    Private Const TAB_LAST As Integer = 6

    ''' <summary>
    ''' Zero-based column positions for list view rows, numbered without gaps from 0 to 28, so a row
    ''' laid out this way has 29 columns; for example D_LV_QTY of 2 is the third column, reached as
    ''' SubItems(2) after the serial and item columns.
    ''' </summary>
    Private Const D_LV_SN As Integer = 0
    Private Const D_LV_ITEM_NO As Integer = 1
    Private Const D_LV_QTY As Integer = 2
    Private Const D_LV_UOM As Integer = 3
    Private Const D_LV_GRADE As Integer = 4
    Private Const D_LV_BATCH_NO As Integer = 5
    Private Const D_LV_LOT_NO As Integer = 6
    Private Const D_LV_EXPIRY_DATE As Integer = 7
    Private Const D_LV_MFG_DATE As Integer = 8
    Private Const D_LV_ITEM_SIZE As Integer = 9
    Private Const D_LV_ITEM_COLOR As Integer = 10
    Private Const D_LV_ITEM_CLASS As Integer = 11
    Private Const D_LV_COUNTRY_ORIGIN As Integer = 12
    Private Const D_LV_CUSTOM_LOT_NO As Integer = 13
    Private Const D_LV_CATCH_WEIGHT As Integer = 14
    Private Const D_LV_ITEM_HEIGHT As Integer = 15
    Private Const D_LV_ITEM_WIDTH As Integer = 16
    Private Const D_LV_ITEM_DEPTH As Integer = 17
    Private Const D_LV_ITEM_WEIGHT As Integer = 18
    Private Const D_LV_PPQ_PACKING As Integer = 19
    Private Const D_LV_PPQ_QTY As Integer = 20
    Private Const D_LV_SUPPLIER As Integer = 21
    Private Const D_LV_OWNER As Integer = 22
    Private Const D_LV_UDF1 As Integer = 23
    Private Const D_LV_UDF2 As Integer = 24
    Private Const D_LV_UDF3 As Integer = 25
    Private Const D_LV_UDF4 As Integer = 26
    Private Const D_LV_UDF5 As Integer = 27
    ''' <summary>
    ''' The record number sits in the final column and pairs with m_ListviewRecordNo, which is a
    ''' Long rather than an Integer, so record numbers beyond the Integer range still fit when read
    ''' from this column.
    ''' </summary>
    Private Const D_LV_RECORD_NO As Integer = 28

    Dim m_LastActiveControlName As String = ""
    ''' <summary>
    ''' Grade and UOM have no initialiser, so they are Nothing until assigned, unlike the string
    ''' fields around them.
    ''' </summary>
    Dim Grade As String
    Dim UOM As String
    ''' <summary>
    ''' Stored as Integer like the TAB_ constants, so each can hold one of those page positions.
    ''' </summary>
    Dim CurrentTabControlPage As Integer
    Dim PreviousTabControlPage As Integer
    ''' <summary>
    ''' CurrentPalletNo and m_Location start as empty strings rather than Nothing, so string
    ''' comparisons and Length checks on them work before any value is set.
    ''' </summary>
    Dim CurrentPalletNo As String = ""
    Dim m_CountNo As Integer
    ''' <summary>
    ''' m_ListviewSN and m_ListviewSelected are Integer, while m_ListviewRecordNo on the next line
    ''' is Long to match the record number column.
    ''' </summary>
    Dim m_ListviewSN As Integer
    Dim m_ListviewRecordNo As Long
    Dim m_ListviewSelected As Integer
    ''' <summary>
    ''' These four helper objects are created as the form is constructed, so each form instance
    ''' holds its own objects, and they are not Nothing unless later reassigned.
    ''' </summary>
    Dim m_ProductInfo As New clsProductInfo
    Dim m_ClientInfo As New clsClientInfo
    Dim m_StockCountLocation As New clsLocation
    Dim m_SKUInfo As New clsSkuInfo
    Dim m_Location As String = ""
#End Region

End Class
