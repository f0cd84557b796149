Partial Class frmReceiving
    Inherits WMS_RF3_ControlLibrary.CSForm

    Friend WithEvents UpperCaseTextBox7 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel16 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents UpperCaseTextBox8 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel17 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel18 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents UpperCaseTextBox9 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel19 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents UpperCaseTextBox10 As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents CsLabel33 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel32 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel31 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel30 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents CsLabel23 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnA2_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel8 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtA2_Supplier As WMS_RF3_ControlLibrary.UpperCaseTextBox

    Friend WithEvents chkTQ_BondedStatus As System.Windows.Forms.CheckBox
    Friend WithEvents btnTQ_ItemNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabTrxPPQCtn As System.Windows.Forms.TabPage
    Friend WithEvents tabTrxSerial As System.Windows.Forms.TabPage
    Friend WithEvents tabTrx As System.Windows.Forms.TabPage
    Friend WithEvents tabASNDetails As System.Windows.Forms.TabPage

    Friend WithEvents cboD_ItemDisplayMode As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents btnD_Refresh As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lvwD_Listview As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtD_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents Label24 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyBal As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents lblD_UOM As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label20 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyRcvd As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label22 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label23 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtD_QtyReq As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents txtD_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnD_Select As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabTrxHB As System.Windows.Forms.TabPage
    Friend WithEvents Panel_THB As System.Windows.Forms.Panel
    Friend WithEvents btnTHB_ItemNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents chkTHB_BondedStatus As System.Windows.Forms.CheckBox
    Friend WithEvents txtTHB_CustomLotNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnTHB_UOM As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTHB_ItemDescription As WMS_RF3_ControlLibrary.MultiLineTextBox
    Friend WithEvents btnTHB_Grade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtTHB_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtTHB_UOM As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnTHB_Add As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel20 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtTHB_Qty As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents txtTHB_ItemNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
End Class
