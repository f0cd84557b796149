' Shows a small pop-up with up to three option buttons and reports which one the user picked. A
' caller passes captions to PopupOption, which resets the selection and shows the form without
' blocking. The caller later reads IsSelected and SelectedOption. A button click or a close
' attempt hides the form rather than disposing it, so the same instance is reused, and focus
' returns to the calling form. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports Microsoft
Imports WMS_RF3_ClassLibrary
Public Class frmOption
#Region "Initialise Class Variables"
    Private m_Initialised As Boolean = True
    ''' <summary>
    ''' Holds 1 to 3 for the clicked button, or 0 when nothing was picked.
    ''' </summary>
    Private m_SelectedOption As Integer
    Private m_Selected As Boolean = True
    Private m_CallingForm As System.Windows.Forms.Form
    Private m_FocusControl As System.Windows.Forms.Control
    ''' <summary>
    ''' While this is False, the Closing handler cancels every close, so the form is only hidden.
    ''' </summary>
    Private m_ForceCloseForm As Boolean = False

#End Region
#Region "Public Methods - Event Handlers"
    ''' <summary>
    ''' An empty caption hides its button, so a two-option call leaves button 3 invisible. Show
    ''' returns at once, so the result is not ready when this method returns.
    ''' </summary>
    Public Sub PopupOption(ByVal sender As Object, ByRef InFocusControl As System.Windows.Forms.Control, ByVal InCaption1 As String, ByVal InCaption2 As String, Optional ByVal InCaption3 As String = "")
        m_CallingForm = CType(sender, System.Windows.Forms.Form)
        m_FocusControl = InFocusControl

        If InCaption1 <> "" Then
            btnOption1.Text = InCaption1
            btnOption1.Visible = True
        Else
            btnOption1.Text = ""
            btnOption1.Visible = False
        End If
        If InCaption2 <> "" Then
            btnOption2.Text = InCaption2
            btnOption2.Visible = True
        Else
            btnOption2.Text = ""
            btnOption2.Visible = False
        End If
        If InCaption3 <> "" Then
            btnOption3.Text = InCaption3
            btnOption3.Visible = True
        Else
            btnOption3.Text = ""
            btnOption3.Visible = False
        End If

        ' Clear Selected Option Before Display Form
        m_SelectedOption = 0
        m_Selected = False
        Me.BringToFront()
        Me.Show()
    End Sub
    Public WriteOnly Property ForceCloseForm() As Boolean
        Set(ByVal Value As Boolean)
            m_ForceCloseForm = Value
        End Set
    End Property
#End Region
#Region "Public Properties"
    Public ReadOnly Property SelectedOption() As Integer
        Get
            Return m_SelectedOption
        End Get
    End Property
    Public ReadOnly Property IsSelected() As Boolean
        Get
            IsSelected = m_Selected
        End Get
    End Property
#End Region
#Region "Form Related Events"
    Dim MatchText As String = ""
    Dim MatchRow As Integer = -1
#End Region
#Region "Private Routines"
    Private Sub frmPopup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub
    ''' <summary>
    ''' Turns a close request into a cancelled pick (IsSelected False) unless ForceCloseForm was set
    ''' to True.
    ''' </summary>
    Private Sub frmPopup_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If m_ForceCloseForm = False Then
            e.Cancel = True
            m_Selected = False
            ExitFrmOption()
        End If
    End Sub
    ''' <summary>
    ''' Hands activation back to the calling form whenever this pop-up loses activation.
    ''' </summary>
    Private Sub frmPopup_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        If Not m_CallingForm Is Nothing Then
            m_CallingForm.Activate()
        End If
    End Sub
    Private Sub frmPopup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(Me.mainMenu1, Me.PanelA, Me.PanelB)
    End Sub
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOption1.Click, btnOption2.Click, btnOption3.Click
        ' Any sender other than the three named buttons gives option 0 but is still marked as
        ' selected.
        Select Case CType(sender, System.Windows.Forms.Button).Name
            Case "btnOption1" : m_SelectedOption = 1
            Case "btnOption2" : m_SelectedOption = 2
            Case "btnOption3" : m_SelectedOption = 3
            Case Else : m_SelectedOption = 0
        End Select
        m_Selected = True
        ExitFrmOption()
    End Sub
    ''' <summary>
    ''' Hides the form and restores focus to the calling form, then to the global g_FocusControl
    ''' rather than m_FocusControl, which it clears afterwards.
    ''' </summary>
    Private Sub ExitFrmOption()
        Me.Hide()
        Me.m_CallingForm.Focus()
        ' Set Focus on the control saved before call
        If Not g_FocusControl Is Nothing Then
            g_FocusControl.Focus()
            ' For a text box, putting the caret after the last character lets typing continue, for
            ' example at position 5 for "ABCDE".
            If g_FocusControl.Name.Substring(0, 3) = "txt" Then
                Dim tLen As Integer = g_FocusControl.Text.Length
                If tLen > 0 Then CType(g_FocusControl, System.Windows.Forms.TextBox).SelectionStart = tLen
            End If
            g_FocusControl = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Shrinks the main panel while the input panel is shown. For example, with YScaling 2 the
    ''' height is 370 when it is enabled and 530 when it is not. This is skipped on WINCE or at a
    ''' scaling of 2.5 or more.
    ''' </summary>
    Private Sub SIP_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SIP.EnabledChanged
        If g_Platform <> "WINCE" Then
            If g_DeviceInfo.YScaling < 2.5 Then
                If SIP.Enabled Then
                    Me.PanelMain.Height = CInt(185 * g_DeviceInfo.YScaling)
                Else
                    Me.PanelMain.Height = CInt(265 * g_DeviceInfo.YScaling)
                End If
            End If
        End If
    End Sub
#End Region
End Class
