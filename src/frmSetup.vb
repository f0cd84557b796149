' Windows Forms setup screen, written as a designer-generated partial class. Its controls are
' grouped on tab pages for language, activation and GS1 settings, plus SQL timeout, device and
' debug fields. The class disposes of its designer component container and holds form-level
' settings state that starts at fixed defaults when the form is created.
Option Explicit On

Imports System.Data.SqlClient

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSetup
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses, and each
    ''' field is Friend, so other code in the same assembly can also reach the controls directly.
    ''' </summary>
    Friend WithEvents tabLanguage As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnLangRefresh As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnSQLPopup As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnSQLClear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtSQLConnectTimeout As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblSQLConnectTimeout As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblAppInfo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tabActivation As System.Windows.Forms.TabPage
    Friend WithEvents btnActivate As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtDeviceName As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtDeviceID As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblDeviceID As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnDeviceName As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblDeviceName As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblDebugForm As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtDebugForm As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents chkEscCode As System.Windows.Forms.CheckBox
    Friend WithEvents CsLabel2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents tabGS1 As System.Windows.Forms.TabPage
    Friend WithEvents lblGS1FNC1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtGS1FNC1Char As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblGS1Prefix As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtGS1Prefix As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents btnGS1Apply As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnGS1ResetDefault As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents chkGS1Enabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkGS1Flag37 As System.Windows.Forms.CheckBox
    Friend WithEvents rbRptOff As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' The components container is disposed only when disposing is True, which means an explicit
    ''' Dispose call rather than finalization, and only when it exists; the base Form always runs
    ''' its own cleanup afterwards.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
#End Region

    Private Original_DateFormat As String

    ''' <summary>
    ''' These flags start at 0 and False on every new instance, so no value carries over between
    ''' separate openings of the form.
    ''' </summary>
    Dim nAllowShowPassword As Integer = 0
    Dim sMenuType As String
    Dim bRptDirty As Boolean = False

    Dim m_DBConnectionExist As Boolean = False

    Dim m_LastActiveControlName As String


    ''' <summary>
    ''' The collection is created together with the form, so it is never Nothing when used. Because
    ''' InitialTabIndex is Public, callers can set it after construction.
    ''' </summary>
    Dim TabPagesIndexes As New Collection
    Public InitialTabIndex As Integer = 0

    ''' <summary>
    ''' MyBase.New runs first so that the Form base exists before InitializeComponent builds the
    ''' controls on it.
    ''' </summary>
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


End Class
