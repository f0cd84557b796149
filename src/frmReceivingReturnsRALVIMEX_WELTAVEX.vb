' Declares one part of the receiving-returns form: tab page indexes, list view column indexes,
' per-form state fields, the constructor and disposal. The constants and fields sit inside #If Not
' WINDOWSCE_DESIGNER, so they are compiled only when that symbol is not defined. The constructor
' runs InitializeComponent. Dispose releases the components container before handing off to the
' base form.
Imports WMS_RF3.clsGlobal
Imports WMS_RF3_ClassLibrary
Imports NetworkPrintingHelper
Imports System
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Runtime.InteropServices
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3.clsGlobal.SPText

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReceivingReturnsRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that Dispose releases; it stays Nothing unless something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region " Local Constants and Enumerations "

#If Not WINDOWSCE_DESIGNER Then


#Region " For Panel "
    ''' <summary>
    ''' Page indexes run 0 to 6 with no gaps. CurrentTabControlPage starts at TAB_HEADER (0).
    ''' </summary>
    Private Const TAB_HEADER As Integer = 0
    Private Const TAB_DETAILS As Integer = 1
    Private Const TAB_TRX As Integer = 2
    Private Const TAB_HISTORY As Integer = 3
    Private Const TAB_UNDO As Integer = 4
    Private Const TAB_SERIALS As Integer = 5
    Private Const TAB_UNUSED As Integer = 6
#End Region

#Region " For Listview: lvwD_Listview"
    ''' <summary>
    ''' Column indexes 0 to 9 for lvwD_Listview. Each must match the column order of that list view.
    ''' </summary>
    Private Const D_LV_SN As Integer = 0
    Private Const D_LV_ITEM_NO As Integer = 1
    Private Const D_LV_QTY_REQ As Integer = 2
    Private Const D_LV_QTY_RCVD As Integer = 3
    Private Const D_LV_QTY_BAL As Integer = 4
    Private Const D_LV_UOM As Integer = 5
    Private Const D_LV_GRADE As Integer = 6
    Private Const D_LV_LOT_NO As Integer = 7
    Private Const D_LV_BATCH_NO As Integer = 8
    Private Const D_LV_ITEM_DESCRIPTION As Integer = 9
#End Region

#End If

#End Region

#Region "Local Variables"

#If Not WINDOWSCE_DESIGNER Then

#Region " Local Variables "



    Private UOM As String = "" 'New in v1.4.5

    Private m_btabDetail_Dirty As Boolean = True

    ''' <summary>
    ''' Starts on the header page, index 0.
    ''' </summary>
    Private CurrentTabControlPage As Integer = TAB_HEADER

    Private m_bASNCompleted As Boolean = False
    Private m_bPOCompleted As Boolean = False

    Private m_PalletLabelMode As String = ""
    Private m_PalletLabelName As String = ""

    Private m_CartonLabelMode As String = ""
    Private m_CartonLabelName As String = ""

    'RMA-003 added START
    Dim m_ReturnCartonNo As String = ""
    Dim m_ReturnCartonItemNo As String = ""
    'RMA-003 added END

    'GRADE-001 START
    Dim m_D_Grade As String = ""
    Dim m_T_PreviousGrade As String = ""
    'GRADE-001 END

    Dim m_ProductInfo As New clsProductInfo("", "", 15)
    Dim m_ClientInfo As New clsClientInfo()
#End Region

#End If

#End Region

    ''' <summary>
    ''' InitializeComponent must run before the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Releases the components only on an explicit Dispose call (disposing True) and only if
        ' the container exists. Base disposal runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
