' Declares the private working state of the frmStockCount form with its starting values, creates
' the form by calling InitializeComponent, and on disposal releases its designer components before
' handing off to the base form.
Partial Public Class frmStockCount
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ' Variable Declaration
    Private Grade As String = "01"
    Private UOM As String = ""
    ''' <summary>
    ''' Both tab page trackers start at the first page, index 0.
    ''' </summary>
    Private CurrentTabControlPage As Integer = 0
    Private PreviousTabControlPage As Integer = 0
    Private CurrentPalletNo As String = ""
    Private m_CountNo As Integer = 0
    Private m_CountType As String = ""
    Private m_ListviewSN As Integer = 0
    Private m_ListviewRecordNo As Long = 0
    Private m_ListviewSelected As Integer = 0
    Private m_ProductInfo As New clsProductInfo("", "", 15)
    Private m_ClientInfo As New clsClientInfo
    Private m_StockCountLocation As New clsLocation
    Private m_SCLocationStockInfo As New clsLocationStockInfo("", "", "")
    Private m_SKUInfo As New clsSkuInfo("", "")
    Private m_SerialInfo As New clsSerialInfo("", "", "", "")
    Private m_PalletInfo As New clsPalletInfo(clsPalletInfo.ListProcessingModes.None)
    Private m_LocationName As String = ""
    Private m_lvwD_ListviewPrivate As New ListView
    ''' <summary>
    ''' Paging defaults are 100 transactions per page, starting from page 0.
    ''' </summary>
    Private m_lvwD_TrxsPerPage As Integer = 100
    Private m_lvwD_StartFromPage As Integer = 0
    Private m_BlindCountFlag As String = ""
    ''' <summary>
    ''' The form starts in counting mode with no exercise started.
    ''' </summary>
    Private m_InCountingMode As Boolean = True
    Private m_ExerciseStarted As Boolean = False
    Private m_SKU_RetryPalletNo As String = ""
    Private m_SKU_RetryLocation As String = ""
    Private m_Serial_RetryPalletNo As String = ""
    Private m_Serial_RetryLocation As String = ""
    Private m_STSTOCKCOUNT_NoOfTrxs As Integer = 0
    ' End of Variable Declaration

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit Dispose (disposing True), not from
        ' the finalizer, and components can be Nothing when none were created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in both cases.
        MyBase.Dispose(disposing)
    End Sub

End Class
