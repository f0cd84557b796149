' Holds the picking form's constructor, disposal and per-instance state on top of the control
' library's form class. The constructor only runs the designer setup. The fields start as empty
' strings, zeros, flags or new objects built from empty keys, so the rest of the class can read
' them before any scan fills them in.
Partial Public Class frmPicking2

    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Windows Form Designer generated code "

    Public Sub New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are released only on an explicit dispose; when disposing is False, only
        ' the base class cleanup runs.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Dim m_D_BatchNo As String = ""
    Dim m_TQ_Warehouse As String = ""
    ''' <summary>
    ''' Starts True, unlike the other flags, so the detail tab counts as stale until something
    ''' clears this flag.
    ''' </summary>
    Dim m_tabDetail_Dirty As Boolean = True
    Dim m_CurrentTabControlPage As Integer = 0
    Dim m_PreviousTabControlPage As Integer = 0

    Private m_LastPackedPallet As String = ""
    Private m_CurrentPalletNo As String = ""
    Private m_PackPalletPrintedList As New ArrayList
    ''' <summary>
    ''' Defaults to one copy for each pallet label print.
    ''' </summary>
    Private m_PackPalletPrintCopies As Integer = 1
    Private m_PalletLabelMode As String = ""
    Private m_PalletLabelName As String = ""
    Private m_PalletInfo As New clsPalletInfo("")
    Private m_ProductInfo As New clsProductInfo("", "", 15)
    Private m_ClientInfo As New clsClientInfo
    Private m_CartonASNInfo As New clsCartonASNInfo("", "")
    Private m_WOInfo As New clsWOInfo("")

    ' Shipping Information
    Private m_SOHeader As New clsSOHeader("", "")

    ' Pick History
    Private m_PickLine As New clsPickLine()

    ' for to be picked
    Private m_PickLinePrivate As New clsPickLine()
    ''' <summary>
    ''' Built with the same arguments as m_ProductInfo, including 15, but kept separate for the line
    ''' still to be picked.
    ''' </summary>
    Private m_PickLinePrivateItemInfo As New clsProductInfo("", "", 15)


    Private m_SkuInfo As New clsSkuInfo("", "")
    Private m_SerialInfo As New clsSerialInfo("", "", "", "")
    Private m_Location As String = ""
    Private m_PickingLocation As New clsLocation
    Private m_TempLocation As New clsLocation
    Private m_RecordRead As Boolean = False

    ''' <summary>
    ''' These list views are created in code here rather than in InitializeComponent.
    ''' </summary>
    Private m_lvwTQ_ListviewPrivate As New ListView
    Private m_lvwD_ListviewPrivate As New ListView
    Private m_lvwTSK_Items As New ListView
    Private m_lvwTIS_Items As New ListView
    Private m_Previous_TaskActivityNo As Integer = 0


End Class
