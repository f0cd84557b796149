Imports WMS_RF3_ClassLibrary.clsUtility



Imports System.Data.SqlClient

Partial Public Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

    Private Sub ClearTrxPage()
        ClearAttr1Page()
        ClearAttr2Page()
        ClearAttr3Page()
        ClearAttr4Page()

        m_Location = ""

        m_PickLine.Clear()

        'If no more tasks to pick, remove value in APG or HH for them can start again with a new pallet.
        If txtTSK_Location.Text = "" And txtTSK_PalletNo.Text = "" And txtTSK_WOZoneFrom.Text = "" Then cboTSK_PackPalletNo.Text = ""
        txtTSK_Location.Text = ""
        txtTSK_PalletNo.Text = ""
        txtTSK_WOZoneFrom.Text = ""
        txtTSK_SkuNo.Text = ""
        txtTSK_ItemNo.Text = ""
        txtTSK_ItemDescription.Text = ""
        txtTSK_WOQtyOpen.Text = ""

        lblTSK_UOM.Text = ""
        txtTSK_Grade.Text = ""

        chkTSK_BondedStatus.Checked = False

        'If no more tasks to pick, remove value in APG or HH for them can start again with a new pallet.
        If txtTIS_Location.Text = "" And txtTIS_PalletNo.Text = "" And txtTIS_WOZoneFrom.Text = "" Then cboTIS_PackPalletNo.Text = ""
        txtTIS_Location.Text = ""
        txtTIS_PalletNo.Text = ""
        txtTIS_WOZoneFrom.Text = ""

        txtTIS_ItemNo.Text = ""
        txtTIS_SerialNo.Text = ""

    End Sub


    Private Function TIS_PostTrx_Processing() As Integer

        Call modSound.Sound_Error()
        Call modUI.WarningMsgBox("Under development.", "Warning!")
        Return -1

    End Function
    Private Function PickSO_ItemSerial() As Integer
        Dim l_Ans As Integer


        PickSO_ItemSerial = l_Ans
    End Function
    Private Function PickWO_ItemSerial() As Integer
        Dim l_Ans As Integer


        PickWO_ItemSerial = l_Ans
    End Function



    ''' <summary>
    ''' Hides the acknowledge box as well as clearing the fields, so a new line starts with no
    ''' acknowledgement pending.
    ''' </summary>
    Private Sub ClearAttr1Page()

        txtA1_BatchNo.Text = ""
        txtA1_LotNo.Text = ""
        txtA1_ExpiryDate.Text = ""
        txtA1_MfgDate.Text = ""
        txtA1_ItemClass.Text = ""
        txtA1_ItemColor.Text = ""
        txtA1_ItemSize.Text = ""
        txtA1_CountryOrigin.Text = ""
        txtA1_CustomLotNo.Text = ""
        chkA1_Acknowledge.Visible = False

    End Sub



End Class
