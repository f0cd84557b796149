Partial Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

    Friend WithEvents btnTHB_ViewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents cboTHB_PalletNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents btnTHB_NewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTHB_ClosePallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTHB_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTHB_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel34 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTHB_ASNQtyRcvd As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtTHB_ASNQtyReq As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblT_ASNQtyRcvd As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label19 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblTHB_UnclosePallets As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnTQ_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents chkTHB_SOInfo As System.Windows.Forms.CheckBox
    Friend WithEvents btnTHB_SOInfo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnOHB_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel36 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel35 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtOHB_DeliveryCountry As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtOHB_DeliveryTown As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtOHB_DeliveryStreet As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtOHB_DeliverTo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtOHB_Customer As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel22 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtOHB_SONo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnA1_Header As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA2_Header As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Attr As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblTQ_ASNUOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTQ_ASNQty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents txtA2_Owner As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel38 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA1_CustomLotNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnA1_CustomLotNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_QtyBal As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblTQ_UnclosePallets As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnA1_Trx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA1_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA2_Trx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA2_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Header As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabAttribute3 As System.Windows.Forms.TabPage
    Friend WithEvents txtA3_UDF5 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA3_UDF4 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA3_UDF3 As WMS_RF3_ControlLibrary.UpperCaseTextBox

End Class
