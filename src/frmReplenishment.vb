' Declares the state of a replenishment form: tab-page and list-view column index constants,
' lookup-info objects, a list of stock-movement tasks, location objects and per-side input fields
' for the location-from and location-to detail views. Every field with an initializer gets its
' object or default before the constructor body runs InitializeComponent. Dispose releases the
' designer's component container and then always hands off to the base form.
#Region " Imports "
Imports WMS_RF3_ClassLibrary

Imports WMS_RF3_ControlLibrary
#End Region


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReplenishment
    Inherits CSForm

#Region " Members : Constants "
    ''' <summary>
    ''' Tab page indices. TAB_LAST shares the value 4 with TAB_HISTORY, and the attribute tabs start
    ''' at 6, so no constant here uses 5.
    ''' </summary>
    Const TAB_HEADER As Integer = 0
    Const TAB_LOC_FROM As Integer = 1
    Const TAB_LOC_TO As Integer = 2
    Const TAB_SERIALS As Integer = 3
    Const TAB_HISTORY As Integer = 4
    Const TAB_LAST As Integer = 4
    Const TAB_ATTRIBUTE1 As Integer = 6
    Const TAB_ATTRIBUTE2 As Integer = 7
    Const TAB_ATTRIBUTE3 As Integer = 8
    Const TAB_ATTRIBUTE4 As Integer = 9

    ' *** For Location From Detail Listview *** 
    Const LFD_LV_SN As Integer = 0 ' Serial Number
    ''' <summary>
    ''' Column positions for the location-from list view. They match the location-to set below
    ''' except that the two location columns swap places (from at 2, to at 6).
    ''' </summary>
    Const LFD_LV_STKMVMT_ROW_ID As Integer = 1
    Const LFD_LV_LOCATION_FROM As Integer = 2
    Const LFD_LV_ITEM_NO As Integer = 3
    Const LFD_LV_QTY As Integer = 4
    Const LFD_LV_UOM As Integer = 5
    Const LFD_LV_LOCATION_TO As Integer = 6
    Const LFD_LV_WO_NO As Integer = 7
    Const LFD_LV_SERIAL_NO_FLAG As Integer = 8
    Const LFD_LV_ITEM_DESCRIPTION As Integer = 9
    Const LFD_LV_RECNUM As Integer = 10
    Const LFD_LV_GRADE As Integer = 11
    Const LFD_LV_LOT_NO As Integer = 12
    Const LFD_LV_BATCH_NO As Integer = 13
    Const LFD_LV_ITEM_SIZE As Integer = 14
    Const LFD_LV_ITEM_COLOR As Integer = 15
    Const LFD_LV_ITEM_CLASS As Integer = 16

    ' *** For Location To Detail Listview *** 
    Const LTD_LV_SN As Integer = 0 ' Serial Number
    ''' <summary>
    ''' Mirror of the location-from columns: location-to sits at 2 and location-from at 6. Every
    ''' other column keeps the same index in both views.
    ''' </summary>
    Const LTD_LV_STKMVMT_ROW_ID As Integer = 1
    Const LTD_LV_LOCATION_TO As Integer = 2
    Const LTD_LV_ITEM_NO As Integer = 3
    Const LTD_LV_QTY As Integer = 4
    Const LTD_LV_UOM As Integer = 5
    Const LTD_LV_LOCATION_FROM As Integer = 6
    Const LTD_LV_WO_NO As Integer = 7
    Const LTD_LV_SERIAL_NO_FLAG As Integer = 8
    Const LTD_LV_ITEM_DESCRIPTION As Integer = 9
    Const LTD_LV_RECNUM As Integer = 10
    Const LTD_LV_GRADE As Integer = 11
    Const LTD_LV_LOT_NO As Integer = 12
    Const LTD_LV_BATCH_NO As Integer = 13
    Const LTD_LV_ITEM_SIZE As Integer = 14
    Const LTD_LV_ITEM_COLOR As Integer = 15
    Const LTD_LV_ITEM_CLASS As Integer = 16

    ' *** For Serial Details Listview *** 
    Const S_LV_SERIAL_NO As Integer = 0

    ' *** For History Listview *** 
    Const HIST_LV_SN As Integer = 0
    ''' <summary>
    ''' The history view keeps the work-order quantity (4) and the actual quantity (5) in separate
    ''' columns.
    ''' </summary>
    Const HIST_LV_LOCATION_FROM As Integer = 1
    Const HIST_LV_LOCATION_TO As Integer = 2
    Const HIST_LV_ITEM_NO As Integer = 3
    Const HIST_LV_QTY_WO As Integer = 4
    Const HIST_LV_QTY_ACTUAL As Integer = 5
    Const HIST_LV_UOM As Integer = 6
    Const HIST_LV_WO_NO As Integer = 7
    Const HIST_LV_ITEM_DESCRIPTION As Integer = 8
    Const HIST_LV_DATETIME As Integer = 9
#End Region

#Region " Members : Form "
    Private m_LastActiveControlName As String
    ''' <summary>
    ''' Both tab trackers start at 0, the value of TAB_HEADER.
    ''' </summary>
    Private m_CurrentTabControlPage As Integer = 0
    Private m_PreviousTabControlPage As Integer = 0
    Private m_PalletInfo As New clsPalletInfo("")
    ''' <summary>
    ''' The LT-suffixed info fields are separate instances from their unsuffixed partners, so
    ''' filling one never changes the other.
    ''' </summary>
    Private m_ProductInfo As New clsProductInfo("", "", 15)
    Private m_ProductInfoLT As New clsProductInfo("", "", 15)
    Private m_ClientInfo As New clsClientInfo
    Private m_WOInfo As New clsWOInfo("")
    Private m_SkuInfo As New clsSkuInfo("", "")
    Private m_SkuInfoLT As New clsSkuInfo("", "")
    Private m_SerialInfo As New clsSerialInfo("", "", "", "")
    Private m_SerialInfoLT As New clsSerialInfo("", "", "", "")
    Private m_Location As String = ""
#End Region

#Region " Members : Replenishment Module "
    ''' <summary>
    ''' Starts as an empty list. Both integer pointers below start at 0 and are stored independently
    ''' of each other.
    ''' </summary>
    Private m_ReplenishmentTasks As New List(Of clsStockMovements)
    Private m_PtrFrom As Integer
    Private m_PtrTo As Integer
    Private m_ReplenishmentLine As New clsStockMovements

    ''' <summary>
    ''' Each of the five location fields gets its own new clsLocation when the form is constructed.
    ''' </summary>
    Private m_MobileLocation As New clsLocation
    Private m_SourceLocation As New clsLocation
    Private m_DestLocation As New clsLocation
    Private m_PickupLocation As New clsLocation
    Private m_PutdownLocation As New clsLocation
    Private m_TrxState As TrxStateEnum
    Private m_MultiReplenishFlag As Boolean = False

    Private m_SmartUOMMode As modGlobalEnums.SmartUOMModeEnum

    Private m_Previous_TaskNo As Integer = 0
#End Region

#Region " Members : Location From Detail }"
    Private m_WONo As String = ""
    ''' <summary>
    ''' Both detail views start with their input type at Undefined.
    ''' </summary>
    Private m_LFD_InputType As InputTypeEnum = InputTypeEnum.Undefined
    Private m_LFD_ItemNo As String = ""
    Private m_LFD_SerialNo As String = ""
    Private m_LFD_SKUNo As String = ""
#End Region

#Region " Members : Location To Detail }"
    Private m_LTD_InputType As InputTypeEnum = InputTypeEnum.Undefined
    Private m_LTD_ItemNo As String = ""
    Private m_LTD_SerialNo As String = ""
    Private m_LTD_SKUNo As String = ""
    Private m_LTD_LocationFrom As String = ""
    ''' <summary>
    ''' Starts at -1, which no zero-based list position can equal.
    ''' </summary>
    Private m_LTD_GridPos As Integer = -1
#End Region

#Region "Windows Form Designer generated code"

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose. The null check covers a
        ' form whose designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on every path, whether or not disposing is true.
        MyBase.Dispose(disposing)
    End Sub

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private components As System.ComponentModel.IContainer
#End Region

End Class
