Partial Class frmReplenishment_Backup
    Inherits WMS_RF3_ControlLibrary.CSForm

    Friend WithEvents btnA2_Header As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA2_Trx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA2_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA1_Trx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA1_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Header As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTQ_Attr As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabAttribute3 As System.Windows.Forms.TabPage
    Friend WithEvents btnA3_Trx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA3_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA3_Header As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnA3_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtA3_UDF5 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA3_UDF4 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA3_UDF3 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA3_UDF2 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA3_UDF1 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblA3_UDF1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblA3_UDF2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblA3_UDF3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblA3_UDF4 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblA3_UDF5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents cboD_ItemDisplayMode As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents txtA1_CustomLotNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtA2_Owner As WMS_RF3_ControlLibrary.UpperCaseTextBox

    Friend WithEvents tabTrxSKU As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtTSK_WOZoneFrom As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTSK_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnTSK_Location As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTSK_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnTSK_ViewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents cboTSK_PackPalletNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents btnTSK_NewPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTSK_Attr As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTSK_Details As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTSK_Header As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTSK_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTSK_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTSK_PalletFrom As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblTS_SerialsFor As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblTS_ItemNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnTS_AbortScan As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTS_StartScan As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnTS_PostTrx As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Panel_TS As System.Windows.Forms.Panel
    Friend WithEvents lblTS_TotalQty As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTS_ScanQtyTotal As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents lvwTS_Listview As System.Windows.Forms.ListView
End Class
