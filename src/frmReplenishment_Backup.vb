' Declares the controls, integer constants and fields of a replenishment form that inherits CSForm
' from the control library. The control fields are Friend WithEvents, so any Handles clause in
' this class binds to whatever object the field currently holds, and assigning a new object to a
' field moves those handlers to it. The constants name tab page positions and list row column
' positions, and several constant sets reuse the same small values. The member variables hold
' state that lasts for the life of the form instance: the last active control, a pick count, mode
' flags, two pointers, the transaction state and the UOM mode, all starting at their type
' defaults.
#Region "Imports"

Imports System.Xml.XPath
Imports System.Runtime.InteropServices
Imports WMS_RF3_ClassLibrary.modGlobal
Imports WMS_RF3_ClassLibrary.clsErrors
Imports WMS_RF3_ClassLibrary.clsUtility
Imports WMS_RF3_ClassLibrary.clsUnitsOfMeasure
Imports WMS_RF3_ClassLibrary.modGlobalEnums
Imports WMS_RF3_ControlLibrary

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Controls"

    ''' <summary>
    ''' Holds non-visual components; like any reference field it starts as Nothing until something
    ''' assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared plain Private rather than WithEvents, so no Handles clause can name this menu; its
    ''' events could only be wired with AddHandler.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Control names carry area prefixes such as TS_, TSK_, TIS_, A1_ to A4_, H_, D_, LF_ and LT_;
    ''' the TS_, TSK_ and TIS_ prefixes also appear on the list column constant sets declared
    ''' further down.
    ''' </summary>
    Friend WithEvents cboTS_ActionMode As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents lblTS_SerialNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTS_SerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Panel_TSK As System.Windows.Forms.Panel
    Friend WithEvents txtTSK_SkuNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel37 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnTSK_AbortScan As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTSK_StartScan As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTSK_PostTrx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lvwTSK_Listview As System.Windows.Forms.ListView
    Friend WithEvents cboTSK_ActionMode As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents CsLabel36 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTSK_ScanQtyTotal As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtTSK_UOM As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnTSK_UOM As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTSK_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents chkTSK_BondedStatus As System.Windows.Forms.CheckBox
    Friend WithEvents txtTSK_Grade As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtTSK_Qty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents lblTSK_UOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTSK_WOQtyOpen As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtTSK_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents tabAttribute4 As System.Windows.Forms.TabPage
    Friend WithEvents txtA4_LineRemark As System.Windows.Forms.TextBox
    Friend WithEvents btnA4_Trx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA4_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA4_Header As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA4_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblA4_LineRemark As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents chkA1_Acknowledge As System.Windows.Forms.CheckBox
    Friend WithEvents chkA2_Acknowledge As System.Windows.Forms.CheckBox
    Friend WithEvents chkA3_Acknowledge As System.Windows.Forms.CheckBox
    Friend WithEvents chkA4_Acknowledge As System.Windows.Forms.CheckBox
    Friend WithEvents btnTIS_ViewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents cboTIS_PackPalletNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents btnTIS_NewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsButton8 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsButton9 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsButton10 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsButton11 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsButton12 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Panel_TIS As System.Windows.Forms.Panel
    Friend WithEvents txtTIS_ScanQtyTotal As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents CsLabel38 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents cboTIS_ActionMode As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents lvwTIS_Listview As System.Windows.Forms.ListView
    Friend WithEvents txtTIS_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel39 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnTIS_AbortScan As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTIS_StartScan As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTIS_PostTrx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTIS_PalletFrom As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTIS_WOZoneFrom As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTIS_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnTIS_Location As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTIS_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTIS_SerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel40 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents tabHeader As System.Windows.Forms.TabPage
    Friend WithEvents btnH_Start As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_RefreshStatus As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_End As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabMobilePallet As System.Windows.Forms.TabPage
    Friend WithEvents btnD_Undo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel41 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwD_MobilePalletContents As System.Windows.Forms.ListView
    Friend WithEvents tabTrxTo As System.Windows.Forms.TabPage
    Friend WithEvents tabLocationFrom As System.Windows.Forms.TabPage
    Friend WithEvents txtLF_WOPalletNoFrom As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtLF_WOLocationFrom As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblLF_WOPalletNoFrom As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblLF_WOLocationFrom As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLF_WOZoneFrom As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtLF_WOZoneTypeFrom As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblLF_WOZoneFrom As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblTF_WOItemNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLF_WOItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents txtLF_WOItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblLF_WOUOM_Pickunit As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLF_WOQtyOpen_Pickunit As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblLF_WOUOM_PickunitRemainder As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLF_WOQtyOpen_PickunitRemainder As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblTF_WOQty1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLF_LocationFrom As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnLF_MoveToMobilePallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtLF_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblLF_LocationFrom As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblLF_ItemNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents tabLocationTo As System.Windows.Forms.TabPage
    Friend WithEvents txtLT_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblLT_WOUOM_Pickunit As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLT_WOQtyOpen_Pickunit As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblLT_WOUOM_PickunitRemainder As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLT_WOQtyOpen_PickunitRemainder As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsLabel13 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLT_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents txtLT_WOZoneTypeTo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtLT_WOPalletNoTo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtLT_WOLocationTo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblLT_WOPalletNoTo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLT_WOZoneTo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblLT_WOZoneTo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblLT_ItemNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblLT_WOLocationTo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblLT_ActualQty As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtLT_ActualQty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents txtLT_LocationTo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblLT_LocationTo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblLT_LowestUOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblLT_QtyInLowestUOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnLT_MobileToPickface As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabTrxFrom As System.Windows.Forms.TabPage
    Friend WithEvents UpperCaseTextBox1 As WMS_RF3_ControlLibrary.UpperCaseTextBox

#End Region

#Region "Constants"

    ''' <summary>
    ''' Positions for a three-page layout, counted from 0, with the header first and the from and to
    ''' pages at 1 and 2.
    ''' </summary>
    Private Const TAB_HEADER As Integer = 0
    Private Const TAB_LOC_FROM_TRX As Integer = 1
    Private Const TAB_LOC_TO_TRX As Integer = 2
    ''' <summary>
    ''' Set one past TAB_LOC_TO_TRX, so a range check of the form index &lt; TAB_LAST admits exactly
    ''' 0, 1 and 2 and rejects 3.
    ''' </summary>
    Private Const TAB_LAST As Integer = 3

    ''' <summary>
    ''' These carry the same values, 1 and 2, as TAB_LOC_FROM_TRX and TAB_LOC_TO_TRX, so either pair
    ''' selects the same page number and the two can be swapped without changing which index is
    ''' used.
    ''' </summary>
    Private Const TAB_TRX_FROM As Integer = 1
    Private Const TAB_TRX_TO As Integer = 2

    ''' <summary>
    ''' A longer page set running 1 to 17 with no gaps, overlapping the values above. TAB_DETAILS,
    ''' TAB_TRX_FROM and TAB_LOC_FROM_TRX are all 1, and TAB_TRX equals TAB_TRX_TO at 2. A stored
    ''' index therefore does not by itself tell which layout it belongs to.
    ''' </summary>
    Private Const TAB_DETAILS As Integer = 1
    Private Const TAB_TRX As Integer = 2
    Private Const TAB_ATTRIBUTE1 As Integer = 3
    Private Const TAB_ATTRIBUTE2 As Integer = 4
    Private Const TAB_ATTRIBUTE3 As Integer = 5
    Private Const TAB_ATTRIBUTE4 As Integer = 6
    Private Const TAB_SHIPMENT1 As Integer = 7
    Private Const TAB_SHIPMENT2 As Integer = 8
    Private Const TAB_INSTRUCTIONS As Integer = 9
    Private Const TAB_HISTORY As Integer = 10
    ''' <summary>
    ''' The five TAB_TRX_ pages from QTY to BELDAVIK take the consecutive positions 11 to 16.
    ''' </summary>
    Private Const TAB_TRX_QTY As Integer = 11
    Private Const TAB_TRX_SKU As Integer = 12
    Private Const TAB_TRX_SERIAL As Integer = 13
    Private Const TAB_TRX_ITEM_SERIAL As Integer = 14
    Private Const TAB_TRX_CARTON As Integer = 15
    Private Const TAB_TRX_BELDAVIK As Integer = 16
    ''' <summary>
    ''' At 17, TAB_UNDO is the highest page index in any set here.
    ''' </summary>
    Private Const TAB_UNDO As Integer = 17

    ''' <summary>
    ''' Column positions for a detail row, running 0 to 31 without gaps before the number 32 is
    ''' given two names.
    ''' </summary>
    Private Const D_LV_SN As Integer = 0
    Private Const D_LV_ITEM_NO As Integer = 1
    Private Const D_LV_QTY_REQ As Integer = 2
    Private Const D_LV_QTY_PICKED As Integer = 3
    Private Const D_LV_QTY_OPEN As Integer = 4
    Private Const D_LV_UOM As Integer = 5
    Private Const D_LV_GRADE As Integer = 6
    Private Const D_LV_LOT_NO As Integer = 7
    Private Const D_LV_BATCH_NO As Integer = 8
    Private Const D_LV_CUSTOM_LOT_NO As Integer = 9
    Private Const D_LV_PALLET_FROM As Integer = 10
    Private Const D_LV_ZONE_FROM As Integer = 11
    Private Const D_LV_LOCATION_FROM As Integer = 12
    Private Const D_LV_ITEM_DESCRIPTION As Integer = 13
    Private Const D_LV_REC_NUM As Integer = 14
    Private Const D_LV_DESPATCH_STATION As Integer = 15
    Private Const D_LV_PALLET_TO As Integer = 16
    Private Const D_LV_ITEM_SIZE As Integer = 17
    Private Const D_LV_ITEM_COLOR As Integer = 18
    Private Const D_LV_ITEM_CLASS As Integer = 19
    Private Const D_LV_SUPPLIER As Integer = 20
    Private Const D_LV_OWNER As Integer = 21
    Private Const D_LV_COUNTRY_ORIGIN As Integer = 22
    Private Const D_LV_PPQ_PACKING As Integer = 23
    Private Const D_LV_PPQ_QTY As Integer = 24
    Private Const D_LV_UDF1 As Integer = 25
    Private Const D_LV_UDF2 As Integer = 26
    Private Const D_LV_UDF3 As Integer = 27
    Private Const D_LV_UDF4 As Integer = 28
    Private Const D_LV_UDF5 As Integer = 29
    Private Const D_LV_EXPIRY_DATE As Integer = 30
    Private Const D_LV_MFG_DATE As Integer = 31
    'Below + TSK = Task + Itm = Item | Alternative to SO + WO
    Private Const D_LV_SO_LINE_NO As Integer = 32
    ''' <summary>
    ''' Same value, 32, as D_LV_SO_LINE_NO, so both names read and write one slot; a row holding an
    ''' SO line number and a row holding a task activity number put it in the same place. Columns 33
    ''' to 37 continue on from there.
    ''' </summary>
    Private Const D_LV_TASK_ACTIVITY_NO As Integer = 32
    Private Const D_LV_TASK_NO As Integer = 33      'TSKNo/ItmZoneID
    Private Const D_LV_ACTIVITY_NO As Integer = 34  'REPL/PCK...i.e. Replenish
    Private Const D_LV_REMARK As Integer = 35       'Task Summary
    Private Const D_LV_SO_NO As Integer = 36        'SO No or INVTasks/WOZoneID
    ''' <summary>
    ''' At 37 this is the highest detail index, so a row needs 38 positions (0 to 37) before every
    ''' D_LV_ constant can be addressed.
    ''' </summary>
    Private Const D_LV_WO_SO_LINE_NO As Integer = 37

    ''' <summary>
    ''' A separate column set running 0 to 11, so a row addressed by these names needs 12 positions.
    ''' </summary>
    Private Const TSK_LV_SN As Integer = 0
    Private Const TSK_LV_SKU_NO As Integer = 1
    Private Const TSK_LV_SCAN_QTY As Integer = 2
    Private Const TSK_LV_EXTENDED_QTY As Integer = 3
    Private Const TSK_LV_ITEM_NO As Integer = 4
    Private Const TSK_LV_ITEM_SIZE As Integer = 5
    Private Const TSK_LV_ITEM_COLOR As Integer = 6
    Private Const TSK_LV_ITEM_CLASS As Integer = 7
    Private Const TSK_LV_ITEM_DESCRIPTION As Integer = 8
    Private Const TSK_LV_LUOM_QTY As Integer = 9
    ''' <summary>
    ''' The grid line position at 10 sits between the LUOM quantity at 9 and the open LUOM quantity
    ''' at 11, so the two LUOM values are not adjacent.
    ''' </summary>
    Private Const TSK_LV_GRID_LINE_POS As Integer = 10
    Private Const TSK_LV_LUOM_QTY_OPEN As Integer = 11

    ''' <summary>
    ''' The only TS_LV_ constant, so a row addressed through this set uses just its first position.
    ''' </summary>
    Private Const TS_LV_SERIAL_NO As Integer = 0

    ''' <summary>
    ''' A three-position set from 0 to 2, with the item number first, then the serial number, then
    ''' the grid line position.
    ''' </summary>
    Private Const TIS_LV_ITEM_NO As Integer = 0
    Private Const TIS_LV_SERIAL_NO As Integer = 1
    Private Const TIS_LV_GRID_LINE_POS As Integer = 2

#End Region

#Region "Member Variables"

    ''' <summary>
    ''' Starts as Nothing, so code that reads it before any assignment gets no control name.
    ''' </summary>
    Private m_LastActiveControlName As String

    ''' <summary>
    ''' Starts at 0 for each new form instance and is not shared between instances.
    ''' </summary>
    Private m_CurrentPickCount As Integer


    'Pack Pallet

    Private m_PickBySOMode As Boolean

    ''' <summary>
    ''' Defaults to 0, which matches neither TAB_TRX_FROM (1) nor TAB_TRX_TO (2); until assigned it
    ''' names no trx page, although 0 equals TAB_HEADER.
    ''' </summary>
    Private m_SelectedTrxTab As Integer         'For EABMode only

    'New Replenishment
    Private m_PtrFrom As Integer
    ''' <summary>
    ''' m_PtrFrom and m_PtrTo both start at 0 and are separate fields, so moving one never moves the
    ''' other.
    ''' </summary>
    Private m_PtrTo As Integer
    ''' <summary>
    ''' Enum fields default to zero, so this starts as whichever TrxStateEnum member has the value
    ''' 0, or as a bare 0 if no member has it.
    ''' </summary>
    Private m_TrxState As TrxStateEnum


    ''' <summary>
    ''' Likewise starts as the SmartUOMModeEnum value 0 until assigned.
    ''' </summary>
    Private m_SmartUOMMode As SmartUOMModeEnum

#End Region

End Class
