' Declares the designer-generated part of the stock count form. It holds the controls placed on
' its pages, integer constants that map tab pages and list view columns to index positions, and a
' few private fields holding form state. Option Strict Off lets the code convert narrowing types
' implicitly and bind late to Object values, so type errors in those spots show up at run time
' rather than at compile time.
Option Strict Off

Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Data.SqlServerCe

Imports NetworkPrintingHelper
Imports WMS_RF3_ClassLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The menu instance is private, while the controls below are Friend WithEvents, so Handles
    ''' clauses anywhere in the partial class can attach event handlers to them.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents CsLabel4 As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' The serial number entry is a combo box rather than a text box, with the last entered serial
    ''' shown in the separate text box declared next.
    ''' </summary>
    Friend WithEvents cboT_SerialNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents txtT_LastSerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnT_Remove As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnN_Go As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabTrxQty As System.Windows.Forms.TabPage
    Friend WithEvents txtTQ_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents btnTQ_ItemNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_UOM As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Grade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTQ_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTQ_UOM As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblTQ_Qty As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' Quantity uses the library's numeric text box, while item number, UOM and grade use
    ''' upper-case text boxes, so their text is held in upper case.
    ''' </summary>
    Friend WithEvents txtTQ_Qty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents txtTQ_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents tabAttr1 As System.Windows.Forms.TabPage
    Friend WithEvents tabAttr2 As System.Windows.Forms.TabPage
    Friend WithEvents tabAttr3 As System.Windows.Forms.TabPage
    Friend WithEvents txtA1_CustomLotNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel7 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_CountryOrigin As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_ItemSize As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel8 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_ItemColor As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel9 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_ItemClass As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel10 As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' Both date fields use the library's date text box, and each has its own label declared at the
    ''' end of this list, holding the expected date format.
    ''' </summary>
    Friend WithEvents txtA1_MfgDate As WMS_RF3_ControlLibrary.DateTextBox
    Friend WithEvents CsLabel11 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_ExpiryDate As WMS_RF3_ControlLibrary.DateTextBox
    Friend WithEvents CsLabel12 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_LotNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel13 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    ''' <summary>
    ''' This is a standard Windows Forms CheckBox, not a control from the RF3 control library like
    ''' its neighbours.
    ''' </summary>
    Friend WithEvents chkA3_KeepValues As System.Windows.Forms.CheckBox
    Friend WithEvents txtA3_UDF5 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA3_UDF4 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA3_UDF3 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA3_UDF2 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA3_UDF1 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblA3_UDF1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblA3_UDF2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblA3_UDF3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblA3_UDF4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnD_More As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblA1_MfgDateFormat As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblA1_ExpiryDateFormat As WMS_RF3_ControlLibrary.CSLabel

#Region "Form Constants"
    'Tab Stop Control Constants
    Const TAB_STKCOUNT = 0
    ''' <summary>
    ''' Tab indices run 0 to 9 with no gaps, and TAB_LAST repeats TAB_ATTRIBUTE4. A page added after
    ''' index 9 needs TAB_LAST raised too, or a loop from TAB_STKCOUNT to TAB_LAST would skip it.
    ''' </summary>
    Const TAB_DETAILS = 1
    Const TAB_TRX_COUNT = 2
    Const TAB_TRX_QTY = 3
    Const TAB_TRX_SKU = 4
    Const TAB_TRX_SERIAL = 5
    Const TAB_ATTRIBUTE1 = 6
    Const TAB_ATTRIBUTE2 = 7
    Const TAB_ATTRIBUTE3 = 8
    Const TAB_ATTRIBUTE4 = 9
    Const TAB_LAST = 9

    'Detail Listview Column Numbers
    Const D_LV_RECORD_NO = 0       'Not Displayed
    ''' <summary>
    ''' Index 0 of a ListViewItem's SubItems is the item's own Text, so the record number is the
    ''' item text. Columns 1 to 16 form the visible grid, while 17 to 23 are marked as kept hidden,
    ''' apart from the description on its own line. Changing any value means changing the order in
    ''' which subitems are added to match.
    ''' </summary>
    Const D_LV_LOCATION = 1
    Const D_LV_ITEM_NO = 2
    Const D_LV_SYSTEM_QTY = 3
    Const D_LV_UOM = 4
    Const D_LV_GRADE = 5
    Const D_LV_BATCH_NO = 6
    Const D_LV_LOT_NO = 7
    Const D_LV_EXPIRY_DATE = 8
    Const D_LV_MFG_DATE = 9
    Const D_LV_ITEM_SIZE = 10
    Const D_LV_ITEM_COLOR = 11
    Const D_LV_ITEM_CLASS = 12
    Const D_LV_PALLET_NO = 13
    Const D_LV_COUNT_NO = 14
    Const D_LV_COUNT_QTY = 15
    Const D_LV_VARIANCE = 16
    Const D_LV_REC_NUM = 17         'Not Displayed
    Const D_LV_WAREHOUSE = 18       'Not Displayed
    Const D_LV_ZONE = 19            'Not Displayed
    Const D_LV_ITEM_DESCRIPTION = 20      'Displayed Separate Line
    Const D_LV_OWNER = 21           'Not Displayed
    Const D_LV_STATUS = 22          'Not Displayed
    Const D_LV_REMARK = 23          'Not Displayed

    'Transaction Qty Listview Column Numbers
    Const TQ_LV_SN = 0
    ''' <summary>
    ''' The 28 quantity list indices run 0 to 27 with no gaps, and the serial number at 0 is the
    ''' item's Text rather than a subitem.
    ''' </summary>
    Const TQ_LV_ITEM_NO = 1
    Const TQ_LV_QTY = 2
    Const TQ_LV_UOM = 3
    Const TQ_LV_GRADE = 4
    Const TQ_LV_BATCH_NO = 5
    Const TQ_LV_LOT_NO = 6
    Const TQ_LV_EXPIRY_DATE = 7
    Const TQ_LV_MFG_DATE = 8
    Const TQ_LV_ITEM_SIZE = 9
    Const TQ_LV_ITEM_COLOR = 10
    Const TQ_LV_ITEM_CLASS = 11
    Const TQ_LV_COUNTRY_ORIGIN = 12
    Const TQ_LV_CUSTOM_LOT_NO = 13
    Const TQ_LV_CATCH_WEIGHT = 14
    Const TQ_LV_ITEM_HEIGHT = 15
    Const TQ_LV_ITEM_WIDTH = 16
    Const TQ_LV_ITEM_DEPTH = 17
    Const TQ_LV_ITEM_WEIGHT = 18
    Const TQ_LV_PPQ_PACKING = 19
    Const TQ_LV_PPQ_QTY = 20
    Const TQ_LV_SUPPLIER = 21
    Const TQ_LV_OWNER = 22
    Const TQ_LV_UDF1 = 23
    Const TQ_LV_UDF2 = 24
    Const TQ_LV_UDF3 = 25
    Const TQ_LV_UDF4 = 26
    Const TQ_LV_UDF5 = 27

    ''' <summary>
    ''' The serial list uses only index 0, the item's Text.
    ''' </summary>
    Const TS_LV_SERIAL_NO = 0

#End Region

#Region "Form Variables"

    ''' <summary>
    ''' This field holds a control's name as a string rather than a reference to the control.
    ''' </summary>
    Private m_LastActiveControlName As String

    'Listview SN Publics

    'Selected Product Confirmation Variable

    'Object Variables

    'Stock Details Page Form Public Variables
    Private m_lvwD_PartialFlag As Boolean
    Private m_frmQueryWholeLoose As frmQueryWholeLoose
    ''' <summary>
    ''' ArrayList items are typed as Object, so with Option Strict Off, reads from this list are
    ''' late-bound and cast implicitly.
    ''' </summary>
    Private m_StockCountPalletList As ArrayList

#End Region

End Class
