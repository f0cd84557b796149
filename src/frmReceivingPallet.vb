Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReceivingPallet
    Inherits WMS_RF3_ControlLibrary.CSForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This field is not declared WithEvents, so no Handles clause can name it.
    ''' </summary>
    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents btnT_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents PanelT_Checkin As System.Windows.Forms.Panel
    Friend WithEvents txtT_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtT_QtyRD As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents Label11 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_Qty As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblT_UOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel39 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel37 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel20 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents txtT_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel35 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel34 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel22 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_ReceiptType As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtH_POLineNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnT_PalletNo As WMS_RF3_ControlLibrary.CSButton
    ''' <summary>
    ''' This is the Windows CE soft input panel. When it is shown it covers part of the screen, so
    ''' controls near the bottom can be hidden while typing.
    ''' </summary>
    Friend WithEvents SIP As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents lblP_PONo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtP_Remarks As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnT_DupNewPallet As WMS_RF3_ControlLibrary.CSButton
    ''' <summary>
    ''' This is a plain Button rather than the CSButton used elsewhere on the form. Anything
    ''' CSButton adds does not apply to this control or to btnT_ConfirmQty.
    ''' </summary>
    Friend WithEvents btnT_Checkin As System.Windows.Forms.Button
    Friend WithEvents btnT_ConfirmQty As System.Windows.Forms.Button
    ''' <summary>
    ''' This is a plain CheckBox, not a control library type.
    ''' </summary>
    Friend WithEvents chkT_BondedStatus As System.Windows.Forms.CheckBox
    Friend WithEvents txtT_LvwdSeqNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel36 As WMS_RF3_ControlLibrary.CSLabel

#Region "Declarations"
#Region "TabPages"
    '========================================================================================================
    'To add new Tab Pages:
    '   1) Add the New Tab Page constant (Increment the value of the constant above the last tab page)
    '   2) Use TabControl1 screen designer to add new tabpage and change the TabName property of the new
    '      tabpage.  Leave the Text property blank, this text is changed on form load based on the 
    '      Screen WMS_Screen table data record.
    '   3) Set tab order (tabindex property) of the new tab page so that it does not interfere with the
    '      tab order of existing tab pages.  Pay attention to the .tabIndex property in 'SetupForm' 
    '   4) Create a new 'Case' entry in TabControl1_SelectedIndexChanged.  Follow example and insert
    '      appropriate code
    '   5) Enhance the 'HandleF1KeyPress' sub to provide the appropriate 'Cancel or F1' key back to the last
    '      screen.  Follow example in this subrutine
    '========================================================================================================
    '========================================================================================================
    '      Tab Page               Tab Name                Label Text        Tab indexes (both listed below)
    '========================================================================================================
    Private Const TAB_TRX As Integer = 0              '      tabTrx                              0
    ''' <summary>
    ''' These values are positions in the tab page order, and each one must stay unique and
    ''' consecutive with the others. If pages are reordered in the designer without renumbering
    ''' here, a constant will point at a different page than its name says.
    ''' </summary>
    Private Const TAB_DETAILS As Integer = 1              '      tabDetails                          1
    Private Const TAB_HEADER As Integer = 2              '      tabHeader                           2
    Private Const TAB_ATTRIBUTE1 As Integer = 3  '      tabAttribute1                       3
    Private Const TAB_ATTRIBUTE2 As Integer = 4  '      tabAttribute2                       4
    Private Const TAB_ATTRIBUTE3 As Integer = 5  '      tabAttribute3                       5
    Private Const TAB_SHIPMENT As Integer = 6            '      tabShipment                         6
    Private Const TAB_SHIPMENT2 As Integer = 7            '      tabShipment2                        7
    Private Const TAB_PO_HEADER As Integer = 8            '      tabPOHeader                         8
    Private Const TAB_PO_LIST As Integer = 9              '      tabPOList                           9
    ''' <summary>
    ''' This must equal the highest TAB_ constant, not the number of tabs. With ten tabs numbered 0
    ''' to 9 it is 9, not 10. A tab added after TAB_PO_LIST means raising it as well.
    ''' </summary>
    Private Const TAB_LAST As Integer = 9                     'Set this value to the value of the last tab index number used above

    '========================================================================================================
    'End "Tab Page declarations"
    '========================================================================================================

    '========================================================================================================
    'Listview No Declarations
    '========================================================================================================


    'Detail Listview No Declarations

    Private Const D_LV_SN As Integer = 0
    ''' <summary>
    ''' Each D_LV_ constant is a position in a row of lvwD_Listview, running 0 to 33, which is 34
    ''' positions in all. Two constants must never share a number. Inserting a new position shifts
    ''' every constant below it by one.
    ''' </summary>
    Private Const D_LV_ITEM_NO As Integer = 1
    Private Const D_LV_QTY_RD As Integer = 2
    Private Const D_LV_QTY_ACTUAL As Integer = 3
    Private Const D_LV_UOM As Integer = 4
    Private Const D_LV_GRADE As Integer = 5
    Private Const D_LV_CUSTOM_LOT_NO As Integer = 6
    Private Const D_LV_LOT_NO As Integer = 7
    Private Const D_LV_BATCH_NO As Integer = 8
    Private Const D_LV_ITEM_DESCRIPTION As Integer = 9
    Private Const D_LV_ITEM_SIZE As Integer = 10
    Private Const D_LV_ITEM_COLOR As Integer = 11
    Private Const D_LV_ITEM_CLASS As Integer = 12
    Private Const D_LV_SUPPLIER As Integer = 13
    Private Const D_LV_OWNER As Integer = 14
    Private Const D_LV_COUNTRY_ORIGIN As Integer = 15
    Private Const D_LV_PPQ_PACKING As Integer = 16
    Private Const D_LV_PPQ_QTY As Integer = 17
    Private Const D_LV_UDF1 As Integer = 18
    Private Const D_LV_UDF2 As Integer = 19
    Private Const D_LV_UDF3 As Integer = 20
    Private Const D_LV_UDF4 As Integer = 21
    Private Const D_LV_UDF5 As Integer = 22
    Private Const D_LV_EXPIRY_DATE As Integer = 23
    Private Const D_LV_MFG_DATE As Integer = 24
    Private Const D_LV_CATCH_WEIGHT As Integer = 25
    Private Const D_LV_ITEM_HEIGHT As Integer = 26
    Private Const D_LV_ITEM_WIDTH As Integer = 27
    Private Const D_LV_ITEM_DEPTH As Integer = 28
    Private Const D_LV_ITEM_WEIGHT As Integer = 29
    Private Const D_LV_RECEIPT_LINE_NO As Integer = 30
    Private Const D_LV_PO_LINE_NO As Integer = 31
    Private Const D_LV_RECEIPT_NO As Integer = 32
    ''' <summary>
    ''' Only six column headers are declared for lvwD_Listview, so positions from 6 up have no
    ''' header of their own.
    ''' </summary>
    Private Const D_LV_RECEIPT_LINE_STATUS As Integer = 33
    'End Detail Listview No Declarations

    'End Listview No Declarations
    '========================================================================================================

#End Region
#Region "Local Variables"
    Private m_LastActiveControlName As String

    ''' <summary>
    ''' The counts are Integer and start at 0. A pallet with no cartons and a pallet not yet loaded
    ''' both read as 0.
    ''' </summary>
    Private CurrentPalletCartonCount As Integer               'holds # of cartons on a pallet
    Private CurrentPalletItemCount As Integer                 'holds # of pallet items
    ''' <summary>
    ''' This starts as Nothing. VB's = operator treats Nothing as equal to an empty string, but
    ''' calling a member such as Length on it before it is assigned throws.
    ''' </summary>
    Private CurrentPalletNo As String
    Private CurrentPalletStatus As String


    'Pallet/Carton Labeling

    'Listview pointers

#End Region
#End Region

End Class
