' Declares the controls and per-form state of a relocation screen that moves stock from a source
' to a destination. The designer region declares list views, radio buttons, text boxes, buttons,
' panels and labels grouped by the I_, S_ and L_ prefixes, each with a source side and a
' destination side, plus tab index constants. The fields after the region hold both locations and
' their stock info, pallet info for each side, serial, product and client info, label and print
' settings, and the current and previous tab page.
Option Explicit On

Imports WMS_RF3_ClassLibary.modCommonCode
Imports WMS_RF3_ClassLibary.modCommonCode.typClientInfo
Imports WMS_RF3_ClassLibary.modCommonCode.typStockInfo
Imports WMS_RF3_ClassLibary.modCommonCode.typPalletInfo
Imports WMS_RF3_ClassLibary.modCommonCode.typSerialInfo
Imports WMS_RF3_ClassLibary.modCommonCode.typProductInfo
Imports WMS_RF3_ClassLibary.modCommonCode.typLocationStockInfo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRelocate
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Instance field initializers run before this body, so the location, pallet and info objects
    ''' below already exist when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit Dispose, not during finalization.
        If disposing Then
            ' components stays Nothing when the designer created no components, so it is checked
            ' before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Form is disposed in both cases so it can release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private mainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Friend WithEvents lets handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents lvwI_Source As System.Windows.Forms.ListView
    Friend WithEvents rbI_Destination As System.Windows.Forms.RadioButton
    Friend WithEvents rbI_Source As System.Windows.Forms.RadioButton
    Friend WithEvents txtI_SourcePalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnI_SourceGetPalletItems As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtI_SourceQtyToMove As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents btnI_DestinationNewPalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents rbS_Destination As System.Windows.Forms.RadioButton
    Friend WithEvents rbS_Source As System.Windows.Forms.RadioButton
    Friend WithEvents btnS_Grade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents chkS_Grade As System.Windows.Forms.CheckBox
    Friend WithEvents pnlS_Destination As System.Windows.Forms.Panel
    Friend WithEvents btnS_DestinationNewPalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnS_DestinationGetPalletSerials As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_DestinationPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lvwS_Destination As System.Windows.Forms.ListView
    Friend WithEvents pnlS_Source As System.Windows.Forms.Panel
    Friend WithEvents btnS_SourceGetPalletSerials As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_SourcePalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnS_SourceMoveToDestination As System.Windows.Forms.Button
    Friend WithEvents lvwS_Source As System.Windows.Forms.ListView
    Friend WithEvents btnS_DestinationAddSerial As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_DestinationSerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblL_DestinationQtyStatus As System.Windows.Forms.Label
    Friend WithEvents lblL_SourceQtyStatus As System.Windows.Forms.Label
    Friend WithEvents pnlL_Destination As System.Windows.Forms.Panel
    Friend WithEvents pnlL_Source As System.Windows.Forms.Panel
    ''' <summary>
    ''' Tab page indexes, meant for comparison with m_CurrentTabControlPage and
    ''' m_PreviousTabControlPage.
    ''' </summary>
    Private Const TAB_LOCATION As Integer = 0
    Private Const TAB_PALLET As Integer = 1
    Private Const TAB_ITEM As Integer = 2
    Private Const TAB_SERIAL As Integer = 3
    Private Const TAB_CARTON As Integer = 4
    Private Const TAB_OTHERS As Integer = 5
    Private Const TAB_LAST As Integer = 3

#End Region

    Private m_LastActiveControlName As String
    Private m_CartonLabelMode As String
    Private m_CartonLabelName As String
    Private m_PalletLabelMode As String
    Private m_PalletLabelName As String

    Private m_PrintMode As String
    ''' <summary>
    ''' Location and stock objects are created at declaration, so these fields are not Nothing
    ''' before any lookup fills them.
    ''' </summary>
    Private m_SourceLocation As New clsLocation
    Private m_DestinationLocation As New clsLocation
    Private m_SourceLocationStockInfo As New clsLocationStockInfo("", "", "")
    Private m_DestinationLocationStockInfo As New clsLocationStockInfo("", "", "")

    ''' <summary>
    ''' Source and destination pallets are kept apart for the I_ and S_ controls, so changing one
    ''' set's pallet does not overwrite the other's.
    ''' </summary>
    Private m_SourcePalletInfo As New clsPalletInfo("")
    Private m_SourcePalletInfo_S As New clsPalletInfo("")
    Private m_DestinationPalletInfo_I As New clsPalletInfo("")
    Private m_DestinationPalletInfo_S As New clsPalletInfo("")

    Private m_SerialInfo As New clsSerialInfo("", "")
    Private m_ProductInfo As New clsProductInfo("", "", 7)
    Private m_ClientInfo As New clsClientInfo

    ''' <summary>
    ''' Both start at 0, which equals TAB_LOCATION.
    ''' </summary>
    Private m_CurrentTabControlPage As Integer = 0
    Private m_PreviousTabControlPage As Integer = 0

End Class
