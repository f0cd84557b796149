Imports WMS_RF3_ControlLibrary

''' <summary>
''' Shows an error text in full: the stored-procedure dumps of ErrorSPAssignmentErrorMsg, or the
''' "Form X does not exist!" message of OpenForm. OK closes it.
''' </summary>
Public Class frmError

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        InitMainMenu1(mainMenu1, PanelA, PanelB)
        txtErrorMsg.SelectionStart = 0
        txtErrorMsg.SelectionLength = 0
    End Sub

    Private Sub frmError_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub PanelA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelA.Click
        Me.Close()
    End Sub

End Class
