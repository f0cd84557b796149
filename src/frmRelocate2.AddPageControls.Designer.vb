Partial Class frmRelocate2
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents tabAddCarton As System.Windows.Forms.TabPage
    Friend WithEvents btnAC_RemoveCarton As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblAC_Client As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnAC_PostCartons As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblAC_CartonNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwAC_Listview As System.Windows.Forms.ListView
    Friend WithEvents txtAC_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtAC_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtAC_SourcePalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtAC_SourceLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnAC_SourcePalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnAC_SourceLocation As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabAddSerial As System.Windows.Forms.TabPage
    Friend WithEvents cboAS_ActionMode As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents lblAS_Client As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnAS_PostSerials As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblAS_SerialNo As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwAS_ListView As WMS_RF3_ControlLibrary.SortableListview
    Friend WithEvents txtAS_SerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtAS_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtAS_SourcePalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtAS_SourceLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnAS_SourcePalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnAS_SourceLocation As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabAddSKU As System.Windows.Forms.TabPage
    Friend WithEvents cboASK_ActionMode As WMS_RF3_ControlLibrary.CSComboBox
    Friend WithEvents lblAP_Client As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnASK_PostSKUList As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents CsLabel1 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwASK_Listview As System.Windows.Forms.ListView
    Friend WithEvents txtASK_SKUNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtASK_Client As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtASK_SourcePalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtASK_SourceLocation As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnASK_SourcePalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnASK_SourceLocation As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabAddPallet As System.Windows.Forms.TabPage
    Friend WithEvents btnAP_PickItem As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnAP_PickPallet As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lblAP_SourcePalletContents As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwAP_ListView As System.Windows.Forms.ListView
End Class
