Imports WMS_RF3.clsCommon
Imports WMS_RF3.clsDatabase
Imports NetworkPrintingHelper
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary
Imports System.Data.SqlClient

Partial Public Class frmPicking
    Inherits CSForm

    Private m_D_BatchNo As String = ""
    Private m_TQ_Warehouse As String = ""

    ''' <summary>
    ''' Starts True so the detail page is treated as stale until it is first filled.
    ''' </summary>
    Private m_tabDetail_Dirty As Boolean = True

    ''' <summary>
    ''' Both page indexes start at 0, the first tab page.
    ''' </summary>
    Private m_CurrentTabControlPage As Integer = 0
    Private m_PreviousTabControlPage As Integer = 0
    Private m_LastPackedPallet As String = "" '' Used to show last packed pallet for Packing tabcontrol page

    Private m_CurrentPalletNo As String = "" 'This is used to for printing labels in the PrintLabels tabcontrol page
    Private m_PackPalletPrintedList As New ArrayList
    Private m_PackPalletPrintCopies As Int32 = 1
    Private m_PalletLabelMode As String = ""
    Private m_PalletLabelName As String = ""
    ''' <summary>
    ''' These info objects start as empty instances rather than Nothing, so their members can be
    ''' read before a real record is loaded.
    ''' </summary>
    Private m_PalletInfo As New clsPalletInfo("")
    Private m_ProductInfo As New clsProductInfo("", "", 15)
    Private m_ClientInfo As New clsClientInfo
    Private m_CartonASNInfo As New clsCartonASNInfo("", "")
    Private m_WOInfo As New clsWOInfo("")
    Private m_WOSOInfo As New clsSOHeader("", "")
    Private m_SOHeader As New clsSOHeader("", "")
    Private m_PickLine As New clsPickLine
    Private m_PickLinePrivate As New clsPickLine
    Private m_SkuInfo As New clsSkuInfo("", "")
    Private m_SerialInfo As New clsSerialInfo("", "", "", "")
    Private m_SDSerialNoInfo As New clsSerialInfo("", "", "", "")
    Private m_SerialRecnumInfo As New clsRecnumInfo(-1)
    Private m_PickLineRecnumInfo As New clsRecnumInfo(-1)
    Private m_Location As String = ""
    Private m_PickingLocation As New clsLocation
    Private m_TempLocation As New clsLocation
    Private m_RecordRead As Boolean = False


    Private m_lvwD_ListviewPrivate As New ListView
    Private m_lvwTSK_Items As New ListView
    Private m_lvwTIS_Items As New ListView

    ' Previous Task TaskActivityNo
    Private m_Previous_TaskActivityNo As Integer = 0

    '' Following dictionary for TIS_Items ListView
    Private m_TIS_ItemNoCount As New Dictionary(Of String, Int32)
    Private m_TIS_ItemNoQtyReq As New Dictionary(Of String, Int32)


    ''' <summary>
    ''' -1 matches neither listed method, so it marks the confirm method as not yet chosen.
    ''' </summary>
    Private m_ClosePick_ConfirmMethod As Int32 = -1 '' 0 - via plain text message, 1 - via soft keyboard text entry...

    Private m_LoadAllSerialsFromPallet_Mode As Integer = 0  ''0 - for WO, 1 - for NON WO tasks. Define in clsTask at the time of task selection...

    Private m_D_ItemDescription_Mode As Integer = 0 '0= Get ItemDescription from Item table, 1= Get Item Desc + Attributes in the following format:  Desc/Attr
    Private m_D_ItemDescriptionText As String = ""
    Private m_D_ItemAttributesText As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    '''<summary>
    '''Clean up any resources being used.
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from finalization.
        ' The field stays Nothing when the designer adds no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always reached, so the base form releases its own resources even when there are no
        ' components.
        MyBase.Dispose(disposing)
    End Sub

End Class
