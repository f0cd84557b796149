Imports WMS_RF3_ControlLibrary

''' <summary>
''' Base of the function-key menu forms. Keys 0-9, A and B (typed or tapped on their label) go to
''' ActivateForm with the form's Name, which decides what each key opens; CaptionForm sets the
''' captions from g_Menus when the form loads. The derived forms only set Me.Name.
''' </summary>
Public Class frmMenuBase
    Inherits CSForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmMenuBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormSize(Me)
        CaptionForm(Me)
    End Sub

    Private Sub frmMenuBase_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MinimizeBox Then
            CloseForm(Me)
        End If
    End Sub

    Private Sub frmMenuBase_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The main menu runs as a dialog: closing it ends the program, so it really closes.
        If Not Me.Modal Then
            ClosingForm(Me, e)
        End If
    End Sub

    Private Sub frmMenuBase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        e.Handled = True
        ActivateForm(Me, UCase(e.KeyChar))
    End Sub

    Private Sub Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label0.Click, Label1.Click, Label2.Click, Label3.Click, Label4.Click, Label5.Click, Label6.Click, Label7.Click, Label8.Click, Label9.Click, LabelA.Click, LabelB.Click
        ' The key is the last character of the label's name: Label0 is key 0, LabelA is key A.
        ActivateForm(Me, Strings.Right(CType(sender, Control).Name, 1))
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ActivateForm(Me, "A")
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ActivateForm(Me, "B")
    End Sub

End Class
