Partial Class frmStockAddDeleteRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

    Friend WithEvents tabHeader As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label9 As WMS_RF3_ControlLibrary.CSLabel


    Friend WithEvents tabTrx As System.Windows.Forms.TabPage
    Friend WithEvents tabSerialList As System.Windows.Forms.TabPage
    Friend WithEvents PanelT_Add As System.Windows.Forms.Panel
    Friend WithEvents Label3 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label6 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lblTH_SCPType As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents lvwS_Listview As System.Windows.Forms.ListView
    Friend WithEvents tabCartonList As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents TextBox1 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents TextBox7 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents TextBox8 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents TextBox21 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents TextBox22 As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Button2 As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents lvwC_Listview As System.Windows.Forms.ListView
    Friend WithEvents Label24 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label2 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label21 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label22 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents Label23 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents cboReceiptItemDisplayMode As System.Windows.Forms.ComboBox
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents txtS_SerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtS_CartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtS_PalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnH_Clear As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_Get As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label31 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_CartonCount As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label12 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnT_CartonDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents Label13 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtT_CartonQty As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents cboT_CartonNo As WMS_RF3_ControlLibrary.UpperCaseComboBox
    Friend WithEvents btnT_Add As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtT_SerialCount As WMS_RF3_ControlLibrary.CSTextBox
    Friend WithEvents Label7 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents btnT_StopRecording As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtT_LastCartonNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label14 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_Location As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label5 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_CartonCount As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents Label11 As WMS_RF3_ControlLibrary.CSLabel
    Friend WithEvents txtH_SerialCount As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents txtH_PalletCount As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnH_SerialDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_CartonDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnH_PalletDetails As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents tabPalletList As System.Windows.Forms.TabPage
    Friend WithEvents btnC_Back As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnS_Back As WMS_RF3_ControlLibrary.CSButton
End Class
