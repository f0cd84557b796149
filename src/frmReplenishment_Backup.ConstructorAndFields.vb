' Declares the state a CSForm-derived form keeps, covering batch, warehouse, tab position, pallet
' labels, pick lines, locations and stock-movement task lists. Every field starts as an empty
' string, zero, False, True or a freshly constructed empty object rather than Nothing. The
' constructor builds the designer controls, and Dispose releases the designer component container
' before deferring to the base form.
Imports System.drawing.printing

Imports WMS_RF3.clsCollectionHelper
Imports WMS_RF3.clsUtility
Imports WMS_RF3.clsPopulateDataHelper
Imports WMS_RF3.clsDatabaseHelper

Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

    'Required by the Windows Form Designer

#Region "Member Variables"
    Private m_D_BatchNo As String = ""
    Private m_TQ_Warehouse As String = ""
    ''' <summary>
    ''' Starts True, unlike the other Boolean fields, which start False.
    ''' </summary>
    Private m_tabDetail_Dirty As Boolean = True
    Private m_CurrentTabControlPage As Integer = 0
    Private m_PreviousTabControlPage As Integer = 0
    Private m_LastPackedPallet As String = ""
    Private m_CurrentPalletNo As String = ""
    Private m_PackPalletPrintedList As New ArrayList()
    ''' <summary>
    ''' Defaults to a single copy.
    ''' </summary>
    Private m_PackPalletPrintCopies As Integer = 1
    Private m_PalletLabelMode As String = ""
    Private m_PalletLabelName As String = ""
    Private m_PalletInfo As New clsPalletInfo("")
    Private m_ProductInfo As New clsProductInfo("", "", 7)
    Private m_ClientInfo As New clsClientInfo()
    Private m_CartonASNInfo As New clsCartonASNInfo("", "")
    Private m_WOInfo As New clsWOInfo("")
    Private m_WOSOInfo As New clsSOHeader("", "")
    Private m_SOHeader As New clsSOHeader("", "")
    Private m_PickLine As New clsPickLine()
    Private m_PickLinePrivate As New clsPickLine()
    Private m_SkuInfo As New clsSkuInfo("", "")
    Private m_SerialInfo As New clsSerialInfo("", "")
    Private m_Location As String = ""
    Private m_TempLocation As New clsLocation()
    Private m_RecordRead As Boolean = False
    ''' <summary>
    ''' These three ListViews are created in code; nothing here adds them to the form's Controls.
    ''' </summary>
    Private m_lvwD_ListviewPrivate As New ListView
    Private m_lvwTSK_Items As New ListView
    Private m_lvwTIS_Items As New ListView
    Private m_Previous_TaskActivityNo As Integer = 0
    Private m_ReplenishmentTasksAll As New List(Of clsStockMovements)
    Private m_ReplenishmentTasksAssigned As New List(Of clsStockMovements)
    Private m_MobilePalletWOList As New List(Of String)
    Private m_ReplenishmentLine As New clsStockMovements
    Private m_MobileLocation As New clsLocation()
    Private m_SourceLocation As New clsLocation()
    Private m_DestLocation As New clsLocation()
    Private m_PickupLocation As New clsLocation()
    Private m_PutdownLocation As New clsLocation()
    Private m_MultiReplenishFlag As Boolean = False
    Private m_Previous_TaskNo As Integer = 0
    Private m_WONo As String = ""
#End Region

    ''' <summary>
    ''' InitializeComponent must run first so the designer-created controls exist before any other
    ''' code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; a finalizer call passes
        ' False and skips this step.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form can release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
