' Declares one part of a form class that derives from CSForm and holds only fields and constants,
' with no methods. The fields are the form's controls, mostly types from the WMS_RF3 control
' library, plus a few values that keep state between event handlers. Integer constants give fixed
' positions for tab pages and for listview columns, so each value has to match the order in which
' those pages and columns are laid out. The imports bring in the serial-port and SQL Server client
' namespaces, and importing the clsUtility type lets its shared members be called without
' qualifying them.
Imports System.IO.Ports
Imports System.Data.SqlClient

Imports WMS_RF3.clsUtility
Imports WMS_RF3_ControlLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared Private and without WithEvents, so no Handles clause can attach to this menu's
    ''' events, unlike the Friend WithEvents fields that follow.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Each Friend WithEvents field lets a Handles clause bind to the control's events, and
    ''' assigning a new control to the field moves those handlers from the old control to the new
    ''' one. Friend access also makes the controls reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents CsLabel33 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel32 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel31 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel30 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel21 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA2_CatchWeight As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents CsLabel24 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA2_PPQQty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents CsLabel25 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA2_PPQPacking As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel26 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA2_ItemWeight As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents CsLabel27 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA2_ItemDepth As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents CsLabel28 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA2_ItemWidth As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents CsLabel29 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA2_ItemHeight As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents lblTH_UOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTH_WONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTH_Qty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtTH_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTH_SCPNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblTH_SCPType As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' A plain WinForms ListView rather than a control-library type, so column and subitem access
    ''' follows the standard ListView rules that the D_LV and TIS_LV constants below depend on.
    ''' </summary>
    Friend WithEvents lvwTH_Listview As System.Windows.Forms.ListView
    ''' <summary>
    ''' The only field typed as the standard WinForms Label. The other labels use CSLabel, so any
    ''' styling applied to CSLabel does not reach this one.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTHB_ASNQtyRcvd As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtU_PackPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label34 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents pnlU_Input As System.Windows.Forms.Panel
    Friend WithEvents lblU_SerialNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblU_PalletNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtU_PalletQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblU_PalletQty As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtU_SerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblU_CartonNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtU_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtU_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblU_CartonQty As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtU_CartonQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnU_UnPick As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_ClosePick As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_SONo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtH_SONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    ''' <summary>
    ''' Two standard RadioButtons. With the default AutoCheck, checking one clears any other radio
    ''' button in the same container, so the two choices exclude each other only while they share a
    ''' parent.
    ''' </summary>
    Friend WithEvents rbH_PickByWO As System.Windows.Forms.RadioButton
    Friend WithEvents rbH_PickBySO As System.Windows.Forms.RadioButton
    Friend WithEvents btnTQ_ViewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents cboTQ_PackPalletNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents btnTQ_NewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTQ_WOUOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTQ_WOQtyOpen As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtTQ_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents chkTQ_BondedStatus As System.Windows.Forms.CheckBox
    Friend WithEvents txtTQ_Grade As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnTQ_Pick As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel16 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTQ_Qty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents txtTQ_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents CsLabel17 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel18 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTQ_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTQ_WOLocationFrom As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel19 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnTQ_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Clear As WMS_RF3_ControlLibrary.CSButton
    ''' <summary>
    ''' TabPage fields for these shipment and attribute pages are declared directly, which lets
    ''' those pages be referenced by name as well as by the TAB_ index constants.
    ''' </summary>
    Friend WithEvents tabShipment1 As System.Windows.Forms.TabPage
    Friend WithEvents txtS1_Supplier As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS1_Supplier As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS1_ContainerNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS1_ContainerNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS1_VesselNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS1_VesselNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS1_VehicleNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS1_VehicleNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS1_Trucker As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS1_Trucker As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS1_Carrier As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS1_Carrier As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS1_ShippingMode As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS1_ShippingMode As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS1_ETADate As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS1_ETADate As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS1_ShipmentNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS1_ShipmentNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents tabShipment2 As System.Windows.Forms.TabPage
    Friend WithEvents txtS2_SODespatchStation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS2_RcCheckinStation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS2_SOWarehouse As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS2_RcWarehouse As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS2_BOLNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS2_BOLNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS2_HAWBNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS2_HAWBNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS2_AWBNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS2_AWBNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnTQ_Location As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel20 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel22 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnA1_Header As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA2_Header As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_UOM As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTQ_UOM As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtTQ_WOPalletFrom As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTQ_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel35 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnTQ_Item As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_QtyBal As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA2_Trx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA2_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA1_Trx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA1_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Header As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Attr As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabAttribute3 As System.Windows.Forms.TabPage
    Friend WithEvents lvwID_Listview As System.Windows.Forms.ListView
    Friend WithEvents lvwTQ_ListView As System.Windows.Forms.ListView
    Friend WithEvents txtTQ_Value As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnTQ_Param As WMS_RF3_ControlLibrary.CSButton

#Region "Constants and Variables"

#Region "Code Constant"
#Region "Tab (Control) Index Constants"
    ' Tab Control Indexes
    Private Const TAB_HEADER As Integer = 0
    ''' <summary>
    ''' Tab positions run one after another from TAB_HEADER at 0 up to TAB_UNDO at 16. Inserting a
    ''' page in the middle shifts every later position, so each later constant would have to be
    ''' renumbered.
    ''' </summary>
    Private Const TAB_ORDER_ITEMS As Integer = 1
    Private Const TAB_ORDER_ITEM_DETAILS As Integer = 2
    Private Const TAB_TRX_QTY As Integer = 3
    Private Const TAB_TRX_QTY_2 As Integer = 4
    Private Const TAB_ATTRIBUTE1 As Integer = 5
    Private Const TAB_ATTRIBUTE2 As Integer = 6
    Private Const TAB_ATTRIBUTE3 As Integer = 7
    Private Const TAB_ATTRIBUTE4 As Integer = 8
    Private Const TAB_SHIPMENT1 As Integer = 9
    Private Const TAB_SHIPMENT2 As Integer = 10
    Private Const TAB_HISTORY As Integer = 11
    Private Const TAB_TRX_SKU As Integer = 12
    Private Const TAB_TRX_SERIAL As Integer = 13
    Private Const TAB_TRX_ITEM_SERIAL As Integer = 14
    Private Const TAB_TRX_CARTON As Integer = 15
    Private Const TAB_UNDO As Integer = 16
    ''' <summary>
    ''' TAB_LAST has the value 15, the same as TAB_TRX_CARTON, so TAB_UNDO at 16 lies above it. A
    ''' check written as "index &lt;= TAB_LAST" accepts TAB_TRX_CARTON and rejects TAB_UNDO.
    ''' </summary>
    Private Const TAB_LAST As Integer = 15
#End Region

#Region "Listview Column Index Constants"
    ' Listview Column Index
    ' Details Attributes Listview
    Private Const D_LV_SN As Integer = 0
    ''' <summary>
    ''' Index 0 is the first column, which in a WinForms ListView is the item's own Text, so
    ''' SubItems(D_LV_SN) and Text return the same value. Every other column is a subitem at the
    ''' given position.
    ''' </summary>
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
    Private Const D_LV_SO_LINE_NO As Integer = 32
    ''' <summary>
    ''' Shares index 32 with D_LV_SO_LINE_NO, so both names read and write the same column of a row.
    ''' Storing a value under one name overwrites the value seen through the other.
    ''' </summary>
    Private Const D_LV_TASK_ACTIVITY_NO As Integer = 32
    ''' <summary>
    ''' Numbering picks up at 33 after the shared index 32, so there is no separate column for
    ''' D_LV_TASK_ACTIVITY_NO.
    ''' </summary>
    Private Const D_LV_TASK_NO As Integer = 33
    Private Const D_LV_ACTIVITY_NO As Integer = 34
    Private Const D_LV_REMARK As Integer = 35
    Private Const D_LV_SO_NO As Integer = 36
    Private Const D_LV_WO_SO_LINE_NO As Integer = 37
    ''' <summary>
    ''' This is the highest column index. A row must carry 39 entries, positions 0 through 38,
    ''' before reading SubItems(D_LV_CATCH_WEIGHT) can succeed, and a shorter row throws an
    ''' out-of-range exception at that index.
    ''' </summary>
    Private Const D_LV_CATCH_WEIGHT As Integer = 38
#End Region

#Region "TS_LV_SCAN Column Index Constants"
    ''' <summary>
    ''' The only column index for this scan list, so the serial number sits at position 0, which is
    ''' the ListViewItem's Text.
    ''' </summary>
    Private Const TS_LV_SERIAL_NO As Integer = 0
#End Region

#Region "TIS_LV_SCAN Column Index Constants"
    ''' <summary>
    ''' These three positions cover a scan row: item number in the item's Text, then serial number
    ''' and grid line position as subitems 1 and 2.
    ''' </summary>
    Private Const TIS_LV_ITEM_NO As Integer = 0
    Private Const TIS_LV_SERIAL_NO As Integer = 1
    ''' <summary>
    ''' A row needs at least three entries before this index can be read. A row built with only item
    ''' and serial columns fails here.
    ''' </summary>
    Private Const TIS_LV_GRID_LINE_POS As Integer = 2
#End Region

#End Region

#Region "Code Variables"
    ''' <summary>
    ''' Keeps a control's Name as text rather than a reference to the control, so matching it back
    ''' to a control depends on names staying unique within the form. It is Nothing until first
    ''' assigned.
    ''' </summary>
    Private m_LastActiveControlName As String

    ' Previous location and pallet information
    Private m_CurrentPickCount As Integer

    ' Private information used by child forms 

    ' Private variables (paassed in from different forms)

    ' List of pallets printed

    ' Printer related information



    ' Information held for current pick line pick 

    ' Previous values

    'Variable to show if Pick by Item No or Pick by Sales ORder 
    Private m_PickBySOMode As Boolean


    ' Common Variable
    Private m_SelectedTrxTab As Integer


    ''' <summary>
    ''' Holds at most one frmQueryWholeLoose reference at a time and starts as Nothing, so code that
    ''' uses it has to check for Nothing or create the form first.
    ''' </summary>
    Private m_frmQueryWholeLoose As frmQueryWholeLoose


#End Region


#End Region

End Class
