' Declares the fields of a receiving form built on the CSForm base: designer-created controls
' grouped by a prefix per screen (S1 and S2 for shipment details, P and PL for PO detail and list,
' TQ for transaction quantity, A1 and A2 for attributes, TPC for pallet and carton scanning), with
' constants for tab page and list view column positions. It also holds the working state for a
' receipt, namely the current pallet counters and status, the loaded business objects for receipt
' header, pallet, product, SKU, client, carton and serial, and completion flags. No method bodies
' are declared here, so every field starts at its .NET default (Nothing, 0 or False) until
' assigned.
Imports WMS_RF3_ClassLibrary.modUtility
Imports WMS_RF3_ControlLibrary.modFunction
Imports WMS_RF3_ClassLibrary.clsDeclaration

Imports WMS_RF3_ClassLibrary.clsCommon
Imports WMS_RF3_ClassLibrary.clsReceipt
Imports WMS_RF3_ClassLibrary.clsReceiptHeader
Imports WMS_RF3_ClassLibrary.clsPalletInfo
Imports WMS_RF3_ClassLibrary.clsSkuInfo
Imports WMS_RF3_ClassLibrary.clsProductInfo
Imports WMS_RF3_ClassLibrary.clsReceiptASNLineConsol
Imports WMS_RF3_ClassLibrary.clsClientInfo
Imports WMS_RF3_ClassLibrary.clsSOHeader
Imports WMS_RF3_ClassLibrary.clsCartonInfo
Imports WMS_RF3_ClassLibrary.clsSerialInfo
Imports System.Data.SqlServerCe
Imports WMS_RF3_ControlLibrary


Imports WMS_RF3_ClassLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so this menu cannot be the target of a Handles clause; only the
    ''' controls marked WithEvents can have handlers bound that way.
    ''' </summary>
    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents btnH_DocRefNo As WMS_RF3_ControlLibrary.CSButton
    ''' <summary>
    ''' Shipment page one fields, all UpperCaseTextBox except the ETA field, which uses DateTextBox
    ''' so the date entry gets its own control type.
    ''' </summary>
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
    Friend WithEvents txtS1_ETADate As WMS_RF3_ControlLibrary.DateTextBox
    Friend WithEvents lblS1_ETADate As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS1_ShipmentNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS1_ShipmentNo As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' Shipment page two fields for check-in station, warehouse and the bill of lading and air
    ''' waybill references.
    ''' </summary>
    Friend WithEvents txtS2_RcCheckinStation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS2_RcCheckinStation As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS2_RcWarehouse As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS2_RcWarehouse As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS2_BOLNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS2_BOLNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS2_HAWBNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS2_HAWBNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtS2_AWBNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblS2_AWBNo As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' PO detail page controls; the quantity and UOM values here are shown through CSLabel fields
    ''' rather than editable text boxes.
    ''' </summary>
    Friend WithEvents txtP_PONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnP_PONo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblP_QtyReceived As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblP_QtyReq As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblP_QtyOpen As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblP_UOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtP_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblP_ItemNo As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' These three CSTextBox fields carry an _old suffix and share quantity names with the lblP_Qty
    ''' labels above; any rename must keep the designer layout and handler names in step.
    ''' </summary>
    Friend WithEvents txtP_QtyBal_old As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtP_QtyRcvd_old As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtP_QtyReq_old As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtP_ExpiryDate As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblP_ExpiryDate As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtP_LotNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblP_LotNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtP_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblP_BatchNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtP_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblP_Grade As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' PO list page entry field and its lookup button.
    ''' </summary>
    Friend WithEvents txtPL_PONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnPL_PONo As WMS_RF3_ControlLibrary.CSButton
    ''' <summary>
    ''' Transaction quantity page fields; UOM and grade each pair a text box with a CSButton.
    ''' </summary>
    Friend WithEvents txtTQ_UOM As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnTQ_Grade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTQ_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel2 As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' Attribute page one: expiry and manufacturing dates use DateTextBox, while lot, batch, size,
    ''' colour, class and country of origin use UpperCaseTextBox.
    ''' </summary>
    Friend WithEvents txtA1_ExpiryDate As WMS_RF3_ControlLibrary.DateTextBox
    Friend WithEvents CsLabel1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_LotNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label10 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_ItemSize As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_ItemColor As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_ItemClass As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_MfgDate As WMS_RF3_ControlLibrary.DateTextBox
    Friend WithEvents btnTQ_UOM As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTQ_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents btnA1_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel7 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_CountryOrigin As WMS_RF3_ControlLibrary.UpperCaseTextBox
    ''' <summary>
    ''' The second attribute tab page itself, which holds the numeric A2 fields below (catch weight,
    ''' PPQ quantity, item weight and dimensions) on NumericTextBox controls.
    ''' </summary>
    Friend WithEvents tabAttribute2 As System.Windows.Forms.TabPage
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
    ''' <summary>
    ''' Six generic UpperCaseTextBox fields with matching CsLabel fields and one CsButton keep their
    ''' default designer names, so their roles must be read from the layout code rather than from
    ''' the names.
    ''' </summary>
    Friend WithEvents UpperCaseTextBox1 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel10 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents UpperCaseTextBox2 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel11 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents UpperCaseTextBox3 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel12 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents UpperCaseTextBox4 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel13 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents UpperCaseTextBox5 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel14 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents UpperCaseTextBox6 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsButton1 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel15 As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' Pallet and carton scanning page: running scan total, result list view, action mode combo,
    ''' carton and location entry, and buttons to start, abort, view, close and post.
    ''' </summary>
    Friend WithEvents txtTPC_ScanQtyTotal As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents lvwTPC_Listview As Windows.Forms.ListView
    Friend WithEvents cboTPC_ActionMode As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents lblTPC_CartonNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTPC_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnTPC_ClosePallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTPC_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblTPC_UnclosePallets As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnTPC_AbortScan As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTPC_StartScan As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTPC_PostTrx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTPC_ViewPallet As WMS_RF3_ControlLibrary.CSButton
    ''' <summary>
    ''' The pallet number is picked from a combo box, with btnTPC_NewPallet beside it for creating a
    ''' new pallet.
    ''' </summary>
    Friend WithEvents cboTPC_PalletNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents btnTPC_NewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTPC_PPQQty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents btnTPC_PPQPacking As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTPC_PPQPacking As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnTPC_ItemNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTPC_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
#End Region

    ''' <summary>
    ''' Zero-based tab page positions, running 0 through 19 with one value per page and no gaps.
    ''' </summary>
    Private Const TAB_HEADER As Int32 = 0
    Private Const TAB_ASN_DETAILS As Int32 = 1
    Private Const TAB_TRX As Int32 = 2
    Private Const TAB_ATTRIBUTE1 As Int32 = 3
    Private Const TAB_ATTRIBUTE2 As Int32 = 4
    Private Const TAB_ATTRIBUTE3 As Int32 = 5
    Private Const TAB_ATTRIBUTE3A As Int32 = 6
    Private Const TAB_ATTRIBUTE4 As Int32 = 7
    Private Const TAB_SHIPMENT1 As Int32 = 8
    Private Const TAB_SHIPMENT2 As Int32 = 9
    Private Const TAB_PO_DETAIL As Int32 = 10
    Private Const TAB_PO_LIST As Int32 = 11
    Private Const TAB_TRX_QTY As Int32 = 12
    Private Const TAB_TRX_SKU As Int32 = 13
    Private Const TAB_TRX_SERIAL As Int32 = 14
    Private Const TAB_TRX_PPQ_CTN As Int32 = 15
    Private Const TAB_TRX_BELDAVIK As Int32 = 16
    Private Const TAB_OTHERS_BELDAVIK As Int32 = 17
    Private Const TAB_UNDO_SERIAL As Int32 = 18
    Private Const TAB_SETTINGS As Int32 = 19
    ''' <summary>
    ''' TAB_LAST holds the same value as TAB_SETTINGS, 19; it is a separate constant, so adding a
    ''' page after settings means raising both to keep them equal.
    ''' </summary>
    Private Const TAB_LAST As Int32 = 19

    ''' <summary>
    ''' Zero-based column positions in the details list view, starting with the serial column at 0.
    ''' </summary>
    Private Const D_LV_SN As Int32 = 0
    Private Const D_LV_ITEM_NO As Int32 = 1
    Private Const D_LV_QTY_REQ As Int32 = 2
    Private Const D_LV_QTY_RCVD As Int32 = 3
    Private Const D_LV_QTY_BAL As Int32 = 4
    Private Const D_LV_UOM As Int32 = 5
    Private Const D_LV_GRADE As Int32 = 6
    Private Const D_LV_LOT_NO As Int32 = 7
    Private Const D_LV_BATCH_NO As Int32 = 8
    Private Const D_LV_ITEM_DESCRIPTION As Int32 = 9
    Private Const D_LV_ITEM_SIZE As Int32 = 10
    Private Const D_LV_ITEM_COLOR As Int32 = 11
    Private Const D_LV_ITEM_CLASS As Int32 = 12
    Private Const D_LV_SUPPLIER As Int32 = 13
    Private Const D_LV_OWNER As Int32 = 14
    Private Const D_LV_COUNTRY_ORIGIN As Int32 = 15
    Private Const D_LV_PPQ_PACKING As Int32 = 16
    Private Const D_LV_PPQ_QTY As Int32 = 17
    Private Const D_LV_REMARKS As Int32 = 18


    ''' <summary>
    ''' Ten user-defined field columns occupy positions 19 to 28, which is why the two date columns
    ''' after them start at 29.
    ''' </summary>
    Private Const D_LV_UDF1 As Int32 = 19
    Private Const D_LV_UDF2 As Int32 = 20
    Private Const D_LV_UDF3 As Int32 = 21
    Private Const D_LV_UDF4 As Int32 = 22
    Private Const D_LV_UDF5 As Int32 = 23
    Private Const D_LV_UDF6 As Int32 = 24
    Private Const D_LV_UDF7 As Int32 = 25
    Private Const D_LV_UDF8 As Int32 = 26
    Private Const D_LV_UDF9 As Int32 = 27
    Private Const D_LV_UDF10 As Int32 = 28

    ''' <summary>
    ''' The expiry date and manufacturing date columns sit after all the UDF slots, at 29 and 30.
    ''' </summary>
    Private Const D_LV_EXPIRY_DATE As Int32 = 29
    Private Const D_LV_MFG_DATE As Int32 = 30

    ''' <summary>
    ''' The TH_ column positions start at 1, so position 0 is not named by any of these constants.
    ''' </summary>
    Private Const TH_LV_CARTON_NO As Int32 = 1
    Private Const TH_LV_ITEM_NO As Int32 = 2
    Private Const TH_LV_QTY As Int32 = 3
    Private Const TH_LV_UOM As Int32 = 4
    Private Const TH_LV_BATCH_NO As Int32 = 5
    Private Const TH_LV_PALLET_NO As Int32 = 6

    ''' <summary>
    ''' The serial list uses a single named column, at position 0.
    ''' </summary>
    Private Const TS_LV_SERIAL_NO As Int32 = 0


    ''' <summary>
    ''' False until assigned, being a Boolean field.
    ''' </summary>
    Private bPL_Expanded As Boolean

    ''' <summary>
    ''' Nothing until assigned, being a String field.
    ''' </summary>
    Private m_LastActiveControlName As String

    ''' <summary>
    ''' Current pallet counts and identity; the two counters start at 0, and the number, status,
    ''' grade and UOM strings start as Nothing.
    ''' </summary>
    Private CurrentPalletCartonCount As Int32
    Private CurrentPalletItemCount As Int32
    Private CurrentPalletNo As String
    Private CurrentPalletStatus As String
    Private Grade As String
    Private UOM As String

    ''' <summary>
    ''' The current and previous tab pages are held as Int32 values matching the TAB_ constants, and
    ''' both start at 0, which is TAB_HEADER.
    ''' </summary>
    Private m_CurrentTabControlPage As Int32
    Private m_PreviousTabControlPage As Int32

    ''' <summary>
    ''' Two dirty flags for the detail tab, one of which is named for reloading from the database;
    ''' both start False.
    ''' </summary>
    Private m_btabDetail_Dirty As Boolean
    Private m_btabDetail_Dirty_ReloadFromDB As Boolean

    ''' <summary>
    ''' Business objects for the active receipt; each field starts as Nothing until it is loaded or
    ''' created.
    ''' </summary>
    Private m_ReceiptHeader As clsReceiptHeader
    Private m_PalletInfo As clsPalletInfo
    Private m_ProductInfo As clsProductInfo
    Private m_SKUInfo As clsSkuInfo
    Private m_ClientInfo As clsClientInfo
    Private m_CartonASNInfo As clsCartonASNInfo
    Private m_SOHeader As clsSOHeader
    Private m_ReceiptASNLine As clsReceiptASNLineConsol
    Private m_CartonInfo As clsCartonInfo
    Private m_SerialInfo As clsSerialInfo

    ''' <summary>
    ''' A second clsProductInfo field kept apart from m_ProductInfo, so the product tied to the ASN
    ''' line and the product currently scanned can be held at the same time.
    ''' </summary>
    Private m_ReceiptASNLineProductInfo As clsProductInfo

    ''' <summary>
    ''' Completion flags for ASN, PO line and PO; all start False.
    ''' </summary>
    Private m_bASNCompleted As Boolean
    Private m_bPOLineCompleted As Boolean
    Private m_bPOCompleted As Boolean

    ''' <summary>
    ''' Label mode and name strings, one pair for pallets and one for cartons.
    ''' </summary>
    Private m_PalletLabelMode As String
    Private m_PalletLabelName As String

    Private m_CartonLabelMode As String
    Private m_CartonLabelName As String

    ''' <summary>
    ''' The record number starts at 0, and the ASN last update starts at Date.MinValue, the default
    ''' for a Date field.
    ''' </summary>
    Private m_RecNum As Long
    Private m_ASNLastUpdate As Date

    ''' <summary>
    ''' References to the whole/loose query form and the putaway form; each stays Nothing until an
    ''' instance is assigned.
    ''' </summary>
    Private m_frmQueryWholeLoose As frmQueryWholeLoose
    Private m_frmPutaway As frmPutaway

    ''' <summary>
    ''' The SKU transaction mode uses the SKUTrxModeEnum type and starts at that enum's zero value.
    ''' </summary>
    Private m_SKUTrxMode As modGlobalEnums.SKUTrxModeEnum

    ''' <summary>
    ''' Count of serials processed, starting at 0.
    ''' </summary>
    Private m_SerialsProcessed As Integer

    ''' <summary>
    ''' Integer holding the matched ASN line number, which starts at 0.
    ''' </summary>
    Private m_ASNLineNo_Matched As Integer

    ''' <summary>
    ''' The description mode is an Integer starting at 0, and the description and attribute text
    ''' strings start as Nothing.
    ''' </summary>
    Private m_D_ItemDescription_Mode As Integer
    Private m_D_ItemDescriptionText As String
    Private m_D_ItemAttributesText As String

    ''' <summary>
    ''' Integer PPQ quantity, starting at 0; it is kept separate from the txtA2_PPQQty and
    ''' txtTPC_PPQQty text boxes.
    ''' </summary>
    Private m_PPQQty As Integer

End Class
