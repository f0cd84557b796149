' Holds the state of a form for relocating stock from a source location to a destination location.
' Its fields track pallet, serial, product and client details, label and print settings, and which
' tab page is current and which was previous.
Imports System.ComponentModel
Imports NetworkPrintingHelper

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRelocate1
    Inherits System.Windows.Forms.Form

#Region " Web Form Designer Generated Code "

    Public Sub New()
        ' The base form is built first so that InitializeComponent can set properties on it and
        ' add controls to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Required by the Web Form Designer
    Private components As System.ComponentModel.IContainer

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents chkC_Grade As System.Windows.Forms.CheckBox

#End Region

#Region "Overrides/Overloads"

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose call, not when the
        ' finalizer runs.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If

        End If
        ' The base form is released in both cases.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region "Global Variables"

    ' To store the last active control values 
    Private m_LastActiveControlName As String

    ''' <summary>
    ''' Tab page indexes run from 0 to 5; TAB_LAST shares its value 4 with TAB_CARTON.
    ''' </summary>
    Private Const TAB_LOCATION As Integer = 0
    Private Const TAB_PALLET As Integer = 1
    Private Const TAB_ITEM As Integer = 2
    Private Const TAB_SERIAL As Integer = 3
    Private Const TAB_CARTON As Integer = 4
    Private Const TAB_OTHERS As Integer = 5
    Private Const TAB_LAST As Integer = 4

    Private m_CartonLabelMode, m_CartonLabelName As String
    Private m_PalletLabelMode, m_PalletLabelName As String
    Private m_PrintMode As String

    ' The source location object
    Private m_SourceLocation As clsLocation = New clsLocation()
    ''' <summary>
    ''' The location objects are created with the form, so they are never Nothing before their first
    ''' use.
    ''' </summary>
    Private m_DestinationLocation As clsLocation = New clsLocation()

    Private m_SourceLocationStockInfo As clsLocationStockInfo = New clsLocationStockInfo("", "", "")
    Private m_DestinationLocationStockInfo As clsLocationStockInfo = New clsLocationStockInfo("", "", "")
    ''' <summary>
    ''' Source and destination each keep their own pallet info objects, so details on one side do
    ''' not overwrite the other.
    ''' </summary>
    Private m_SourcePalletInfo As clsPalletInfo = New clsPalletInfo("")
    Private m_SourcePalletInfo_S As clsPalletInfo = New clsPalletInfo("")
    Private m_SourcePalletInfo_C As clsPalletInfo = New clsPalletInfo("")
    Private m_DestinationPalletInfo_I As clsPalletInfo = New clsPalletInfo("")
    Private m_DestinationPalletInfo_S As clsPalletInfo = New clsPalletInfo("")
    Private m_DestinationPalletInfo_C As clsPalletInfo = New clsPalletInfo("")
    Private m_SerialInfo As clsSerialInfo = New clsSerialInfo("", "", "", "")
    Private m_ProductInfo As clsProductInfo = New clsProductInfo("", "", 15)
    Private m_ClientInfo As clsClientInfo = New clsClientInfo()

    ''' <summary>
    ''' Both page trackers start at 0, the TAB_LOCATION page.
    ''' </summary>
    Private m_CurrentTabControlPage As Integer = 0
    Private m_PreviousTabControlPage As Integer = 0

#End Region

End Class
