' Holds the declarations for a picking form built on the shared CSForm base: its designer-made
' controls, integer constants that number tab pages and list view columns, and a few private
' fields. No method is declared here, so the class's other partial declarations supply all
' behaviour and read these members. The constants let that code refer to a tab or a column by name
' instead of a bare integer. Controls are Friend WithEvents, so any Handles clause in the class
' binds to them. Changing a constant's value changes every use of that name at once.
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary.clsGlobal
Imports WMS_RF3_ClassLibrary.CommonLogic
Imports WMS_RF3_ClassLibrary.DatabaseLogic
Imports WMS_RF3_ClassLibrary.DatabaseAccess

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Private and not WithEvents, so no Handles clause can bind to the menu object itself. Events
    ''' are handled on MenuItem1 and MenuItem2 instead.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Every WithEvents field below works the same way: when a new control is assigned to the
    ''' field, handlers declared with Handles are unhooked from the old control and hooked to the
    ''' new one.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The tab control is typed as the shared CSTabControl, not the standard TabControl, so it may
    ''' add behaviour of its own. The twelve TabPage fields that follow are its declared pages.
    ''' </summary>
    Friend WithEvents TabControl1 As WMS_RF3_ControlLibrary.CSTabControl
    Friend WithEvents tabHeader As System.Windows.Forms.TabPage
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents tabDetails As System.Windows.Forms.TabPage
    Friend WithEvents tabTrx As System.Windows.Forms.TabPage
    Friend WithEvents tabHistory As System.Windows.Forms.TabPage
    Friend WithEvents tabUndo As System.Windows.Forms.TabPage
    Friend WithEvents tabAttribute1 As System.Windows.Forms.TabPage
    Friend WithEvents tabAttribute2 As System.Windows.Forms.TabPage
    Friend WithEvents tabTrxQty As System.Windows.Forms.TabPage
    Friend WithEvents tabTrxPPQCtn As System.Windows.Forms.TabPage
    Friend WithEvents tabTrxSerial As System.Windows.Forms.TabPage
    Friend WithEvents tabTrxHB As System.Windows.Forms.TabPage
    Friend WithEvents tabTrxItemSerial As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The H_ controls pair a button with a text box for Client and WONo, which suggests each
    ''' button opens a lookup for its box. Clear and Get act on the whole group.
    ''' </summary>
    Friend WithEvents btnH_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_Get As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_Client As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtH_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnH_WONo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtH_WONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    ''' <summary>
    ''' Customer code and customer name sit in separate boxes: a single-line CSTextBox for the code
    ''' and a MultiLineTextBox for the name.
    ''' </summary>
    Friend WithEvents txtH_CustomerName As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents dtpH_DlvrDate As WMS_RF3_ControlLibrary.CSDateTimePicker
    Friend WithEvents Label10 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_Customer As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label9 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_Status As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label8 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnD_Select As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label11 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_Zone As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtD_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnD_DescriptionToggle As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label25 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyBal As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblD_UOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label27 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyPicked As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label29 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label30 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyReq As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtD_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnD_Refresh As WMS_RF3_ControlLibrary.CSButton
    ''' <summary>
    ''' The detail list view's columns are addressed through the D_LV_ constants below, not by
    ''' literal index.
    ''' </summary>
    Friend WithEvents lvwD_Listview As System.Windows.Forms.ListView
    Friend WithEvents CsLabel9 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel7 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_CountryOrigin As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnA1_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_ItemSize As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_ItemColor As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_ItemClass As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel3 As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' Mfg and expiry dates use DateTextBox, unlike the UpperCaseTextBox fields around them, so
    ''' these two boxes get whatever date handling that control provides.
    ''' </summary>
    Friend WithEvents txtA1_MfgDate As WMS_RF3_ControlLibrary.DateTextBox
    Friend WithEvents CsLabel2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_ExpiryDate As WMS_RF3_ControlLibrary.DateTextBox
    Friend WithEvents CsLabel1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_LotNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel8 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_BatchNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnA2_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel10 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA2_Supplier As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel23 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel33 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel32 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel31 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel30 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel21 As WMS_RF3_ControlLibrary.CSLabel
    ''' <summary>
    ''' Catch weight, PPQ quantity and the item dimensions use NumericTextBox. PPQ packing is an
    ''' UpperCaseTextBox, so it holds text rather than a number.
    ''' </summary>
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
    ''' Columns in the serial list views are addressed through the TS_ and TIS_ constants below.
    ''' </summary>
    Friend WithEvents lvwTH_Listview As System.Windows.Forms.ListView
    Friend WithEvents btnTHB_ViewPallet As WMS_RF3_ControlLibrary.CSButton
    ''' <summary>
    ''' A combo box rather than a text box, so a pack pallet can be picked from a list or typed. It
    ''' sits beside the View Pallet and New Pallet buttons.
    ''' </summary>
    Friend WithEvents cboTHB_PackPalletNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents btnTHB_NewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Panel_THB As System.Windows.Forms.Panel
    Friend WithEvents Label19 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTHB_SOQtyOpen As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtTHB_ASNQtyRcvd As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents CsLabel34 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTHB_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTHB_Grade As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtTHB_UOM As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtTHB_Qty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents txtTHB_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnTHB_Pick As WMS_RF3_ControlLibrary.CSButton
    ''' <summary>
    ''' The U_ controls group pallet, carton and serial inputs, with a quantity box for pallet and
    ''' carton, around the single UnPick button.
    ''' </summary>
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
#End Region

#Region "Member Variables - Const - Detail Listview"

    ''' <summary>
    ''' The TAB_ numbering runs from 0 to 19 without gaps. There are more codes than declared
    ''' TabPage fields, so some codes name pages that have no field here.
    ''' </summary>
    Const TAB_HEADER As Integer = 0
    Const TAB_DETAILS As Integer = 1
    Const TAB_TRX As Integer = 2
    Const TAB_ATTRIBUTE1 As Integer = 3
    Const TAB_ATTRIBUTE2 As Integer = 4
    Const TAB_ATTRIBUTE3 As Integer = 5
    Const TAB_ATTRIBUTE4 As Integer = 6
    Const TAB_SO_UDF As Integer = 7
    Const TAB_SD_UDF As Integer = 8
    Const TAB_SHIPMENT1 As Integer = 9
    Const TAB_SHIPMENT2 As Integer = 10
    Const TAB_INSTRUCTIONS As Integer = 11
    Const TAB_HISTORY As Integer = 12
    ''' <summary>
    ''' The transaction sub-pages take 13 to 18. They sit after TAB_HISTORY and not next to TAB_TRX
    ''' at 2, so a range test such as "at least TAB_TRX_QTY" selects only these sub-pages.
    ''' </summary>
    Const TAB_TRX_QTY As Integer = 13
    Const TAB_TRX_SKU As Integer = 14
    Const TAB_TRX_SERIAL As Integer = 15
    Const TAB_TRX_ITEM_SERIAL As Integer = 16
    Const TAB_TRX_PPQ_CTN As Integer = 17
    Const TAB_TRX_BELDAVIK As Integer = 18
    ''' <summary>
    ''' Undo is numbered last, after every transaction sub-page.
    ''' </summary>
    Const TAB_UNDO As Integer = 19
    ''' <summary>
    ''' TAB_LAST is 18, the same as TAB_TRX_BELDAVIK, so TAB_UNDO at 19 lies above it. Any range
    ''' bounded by TAB_LAST leaves TAB_UNDO out.
    ''' </summary>
    Const TAB_LAST As Integer = 18

    ''' <summary>
    ''' The detail list view's column positions start at 0, as ListView SubItems indexing does.
    ''' Column 0 is D_LV_SN, so the item number is at SubItems(1).
    ''' </summary>
    Const D_LV_SN As Integer = 0
    Const D_LV_ITEM_NO As Integer = 1
    Const D_LV_QTY_REQ As Integer = 2
    Const D_LV_QTY_PICKED As Integer = 3
    Const D_LV_QTY_OPEN As Integer = 4
    Const D_LV_UOM As Integer = 5
    Const D_LV_GRADE As Integer = 6
    Const D_LV_LOT_NO As Integer = 7
    Const D_LV_BATCH_NO As Integer = 8
    Const D_LV_CUSTOM_LOT_NO As Integer = 9
    Const D_LV_PALLET_FROM As Integer = 10
    Const D_LV_ZONE_FROM As Integer = 11
    Const D_LV_LOCATION_FROM As Integer = 12
    Const D_LV_ITEM_DESCRIPTION As Integer = 13
    ''' <summary>
    ''' Record number and despatch station fill columns 14 and 15, past the description at 13. A row
    ''' needs at least 16 sub-items before these two can be read.
    ''' </summary>
    Const D_LV_REC_NUM As Integer = 14
    Const D_LV_DESPATCH_STATION As Integer = 15
    Const D_LV_PALLET_TO As Integer = 16

    ''' <summary>
    ''' Size, color and class take 17 to 19, the positions right after D_LV_PALLET_TO.
    ''' </summary>
    Const D_LV_ITEM_SIZE As Integer = 17
    Const D_LV_ITEM_COLOR As Integer = 18
    Const D_LV_ITEM_CLASS As Integer = 19

    ''' <summary>
    ''' These two constants address column 32, far past the contiguous block that ends at
    ''' D_LV_ITEM_CLASS (19).
    ''' </summary>
    Const D_LV_SO_LINE_NO As Integer = 32
    Const D_LV_TASK_ACTIVITY_NO As Integer = 32

#End Region

#Region "Private Const - Serial Tabs - Listview Columns"
    ''' <summary>
    ''' TS_ and TIS_ index two different list views, so their values overlap: 0 is the serial number
    ''' in one and the item number in the other.
    ''' </summary>
    Const TS_LV_SERIAL_NO As Integer = 0
    ''' <summary>
    ''' In this layout the item number comes first and the serial second, so the serial sits at
    ''' SubItems(1).
    ''' </summary>
    Const TIS_LV_ITEM_NO As Integer = 0
    Const TIS_LV_SERIAL_NO As Integer = 1
#End Region

#Region "Member Variables"
    ''' <summary>
    ''' Declared Long, where the form's other counters are Integer, so it can hold a record number
    ''' beyond the Integer range.
    ''' </summary>
    Private m_TQ_Recnum As Long
    ''' <summary>
    ''' Stores a control's name as a String, not a control reference.
    ''' </summary>
    Private m_LastActiveControlName As String
    ''' <summary>
    ''' Integer, so it starts at 0 when the form is created.
    ''' </summary>
    Private m_CurrentPickCount As Integer
    ''' <summary>
    ''' Boolean, so it starts as False until code in the class sets it.
    ''' </summary>
    Private m_PickBySOMode As Boolean
    ''' <summary>
    ''' Integer, so it starts at 0, which is also the value of TAB_HEADER.
    ''' </summary>
    Private m_SelectedTrxTab As Integer
    ''' <summary>
    ''' There are four of these flags, one for each of the TAB_ATTRIBUTE1 to TAB_ATTRIBUTE4 codes.
    ''' All start as False.
    ''' </summary>
    Private m_CheckAttrPage1 As Boolean
    Private m_CheckAttrPage2 As Boolean
    Private m_CheckAttrPage3 As Boolean
    Private m_CheckAttrPage4 As Boolean
    ''' <summary>
    ''' Holds a frmQueryWholeLoose reference. It stays Nothing until code assigns it, so any use
    ''' must check for Nothing or create the form first.
    ''' </summary>
    Private m_frmQueryWholeLoose As frmQueryWholeLoose
#End Region

End Class
