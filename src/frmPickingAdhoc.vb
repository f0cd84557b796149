' Declares the form's shared state: constants that number its tab pages and list view columns,
' fields for pallets, locations, client, customer, order and item records, and page flags, plus
' the designer constructor and disposal. Each record field is created with empty-string arguments
' when the form is built, so the fields hold objects rather than Nothing until they are replaced.
Imports System.Data.SqlClient

Imports WMS_RF3_ClassLibrary.SystemTables
Imports WMS_RF3_ClassLibrary.TableMaintenance
Imports WMS_RF3_ClassLibrary.TableMaintenanceCommon
Imports WMS_RF3_ControlLibrary

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPickingAdhoc
    Inherits WMS_RF3_ControlLibrary.CSForm

    ''' <summary>
    ''' Zero-based tab page indexes, running from 0 to 5.
    ''' </summary>
    Private Const TAB_HEADER = 0
    Private Const TAB_DETAILS = 1
    Private Const TAB_TRX_LOCATION = 2
    Private Const TAB_TRX = 3
    Private Const TAB_UNDO = 4
    Private Const TAB_TRX3 = 5
    ''' <summary>
    ''' TAB_LAST has the same value as TAB_TRX3, 5, so it marks the highest tab index.
    ''' </summary>
    Private Const TAB_LAST = 5

    ''' <summary>
    ''' Column positions within a details list view row. The numbering jumps from 9 to 17, so these
    ''' are not consecutive positions.
    ''' </summary>
    Private Const D_LV_SN = 0
    Private Const D_LV_TYPE = 1
    Private Const D_LV_ITEM_NO = 2
    Private Const D_LV_QTY = 3
    Private Const D_LV_SKU_NO = 4
    Private Const D_LV_CARTON_NO = 5
    Private Const D_LV_SERIAL_NO = 6
    Private Const D_LV_ITEM_DESCRIPTION = 7
    Private Const D_LV_REC_NUM = 8
    Private Const D_LV_UOM = 9
    Private Const D_LV_EXPIRY_DATE = 17
    Private Const D_LV_MFG_DATE = 18
    Private Const D_LV_SUPPLIER = 19
    Private Const D_LV_OWNER = 20
    Private Const D_LV_COUNTRY_ORIGIN = 21
    Private Const D_LV_PPQ_PACKING = 22
    Private Const D_LV_PPQ_QTY = 23
    Private Const D_LV_UDF1 = 24
    Private Const D_LV_UDF2 = 25
    Private Const D_LV_UDF3 = 26
    Private Const D_LV_UDF4 = 27
    Private Const D_LV_UDF5 = 28

    ''' <summary>
    ''' Both page trackers start at 0, the same value as TAB_HEADER.
    ''' </summary>
    Private m_CurrentTabControlPage As Int32 = 0
    Private m_PreviousTabControlPage As Int32 = 0
    Private m_LastActiveControlName As String

    ''' <summary>
    ''' Pallet numbers start empty, matching the empty pallet info objects below.
    ''' </summary>
    Private m_MobilePalletNo As String = ""
    Private m_SourcePalletNo As String = ""
    Private m_UndoPalletNo As String = ""

    Private m_MobilePalletInfo As clsPalletInfo = New clsPalletInfo("")
    Private m_SourcePalletInfo As clsPalletInfo = New clsPalletInfo("")
    Private m_UndoPalletInfo As clsPalletInfo = New clsPalletInfo("")

    Private m_ClientInfo As clsClientInfo = New clsClientInfo
    Private m_CustomerInfo As clsCustomerInfo = New clsCustomerInfo
    Private m_MobileLocation As clsLocation = New clsLocation
    Private m_SourceLocation As clsLocation = New clsLocation
    Private m_UndoLocation As clsLocation = New clsLocation
    Private m_SOHeader As clsSOHeader = New clsSOHeader("", "")
    Private m_ProductInfo As clsProductInfo = New clsProductInfo("", "", clsProductInfo.QueryMode_Enum.ALL)
    Private m_SkuInfo As clsSkuInfo = New clsSkuInfo("", "")
    Private m_SerialInfo As clsSerialInfo = New clsSerialInfo("", "", "", "")
    Private m_CartonInfo As clsCartonInfo = New clsCartonInfo("", "", "")

    ''' <summary>
    ''' Page flags all start False, so nothing is marked for refresh and no empty-pallet message is
    ''' pending until code sets them.
    ''' </summary>
    Private m_DetailPageRefreshRequired As Boolean = False
    Private m_TrxLocPageRefreshRequired As Boolean = False
    Private m_TrxLocPageShowEmptyPalletMessage As Boolean = False
    Private m_UndoPageShowEmptyPalletMessage As Boolean = False

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run after the base constructor so the designer controls exist
    ''' before the form is used.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose, and only when the
        ' container was created.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base dispose runs in both paths, after this form's own components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents btnU_NewDestPalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnU_UndoCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents chkTL_AutoPickCarton As System.Windows.Forms.CheckBox

#End Region

End Class
