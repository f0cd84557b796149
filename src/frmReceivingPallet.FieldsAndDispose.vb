' Holds the form's instance state, its constructor and its disposal. Initializers give each field
' a default: empty strings, cleared flags, a dirty flag set to True, a pointer of -1, and blank
' info objects.
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class frmReceivingPallet
    Inherits WMS_RF3_ControlLibrary.CSForm

    Dim bPL_Expanded As Boolean = False
    Dim UOM As String = ""

    Dim CurrentTabControlPage As Integer = 0
    Dim PreviousTabControlPage As Integer = 0
    Private m_btabDetail_Dirty As Boolean = True

    Private m_ReceiptDetailInfo As New clsReceiptDetail("", "")
    Private m_ProductInfo As New clsProductInfo("", "", clsProductInfo.QueryMode_Enum.ALL)
    Private m_ClientInfo As New clsClientInfo
    Private m_POInfo As New clsPO("", "")


    Private m_bASNCompleted As Boolean = False
    Private m_bPOCompleted As Boolean = False
    Private m_PalletLabelMode As String = ""
    Private m_PalletLabelName As String = ""
    Private m_CartonLabelMode As String = ""
    Private m_CartonLabelName As String = ""
    Private m_lvwDPtr As Integer = -1
    Private m_bPrevUDFAssigned As Boolean = False

    ''' <summary>
    ''' Field initializers run after the implicit base constructor call and before
    ''' InitializeComponent, so the defaults exist before the designer code runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit Dispose call, never on the
        ' finalizer path, and only if the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
