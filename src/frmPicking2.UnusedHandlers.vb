' Adds a numbered caption-and-value row to a list view, and binds text-change and key-up events of
' picking-form controls to handlers with empty bodies.
Option Strict Off
Option Explicit On

Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region "Add List Item"
    Private Sub AddDetail_Listview(ByRef InListview As ListView, ByVal InCaption As String, ByVal InValue As String)
        ' ----------------------------------------------------
        ' Purpose: Add value to listview
        ' ----------------------------------------------------
        Dim li As New ListViewItem
        ' The row number is the item count before adding plus one, so numbering starts at 1; with
        ' three rows already present, the new row is labelled "4".
        li.Text = CStr(InListview.Items.Count + 1)
        ' Caption goes in the second column and value in the third, after the row number.
        li.SubItems.Add(InCaption)
        li.SubItems.Add(InValue)
        InListview.Items.Add(li)
    End Sub
#End Region

#Region "NoUsed"
    Private Sub txtTQ_Value_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTQ_Value.TextChanged

    End Sub
    Private Sub txtTSK_SkuNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTSK_SkuNo.TextChanged

    End Sub
    Private Sub txtTIS_ItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTIS_ItemNo.KeyUp

    End Sub
    Private Sub cboTSK_PackPalletNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTSK_PackPalletNo.KeyUp

    End Sub
#End Region

End Class
