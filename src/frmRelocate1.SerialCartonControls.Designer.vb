Partial Class frmRelocate1
    Inherits System.Windows.Forms.Form

	Friend WithEvents btnI_SourceMoveToDestination As System.Windows.Forms.Button
	Friend WithEvents lvwI_Source As System.Windows.Forms.ListView
    Friend WithEvents rbI_Destination As System.Windows.Forms.RadioButton
    Friend WithEvents rbI_Source As System.Windows.Forms.RadioButton
    Friend WithEvents txtI_SourcePalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnI_SourceGetPalletItems As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtI_SourceQtyToMove As WMS_RF3_ControlLibrary.NumericTextBox
    Friend WithEvents btnI_DestinationNewPalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents rbS_Destination As System.Windows.Forms.RadioButton
    Friend WithEvents rbS_Source As System.Windows.Forms.RadioButton
    Friend WithEvents btnS_Grade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents chkS_Grade As System.Windows.Forms.CheckBox
    Friend WithEvents pnlS_Destination As System.Windows.Forms.Panel
    Friend WithEvents btnS_DestinationNewPalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnS_DestinationGetPalletSerials As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_DestinationPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lvwS_Destination As System.Windows.Forms.ListView
    Friend WithEvents pnlS_Source As System.Windows.Forms.Panel
    Friend WithEvents btnS_SourceGetPalletSerials As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_SourcePalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnS_SourceMoveToDestination As System.Windows.Forms.Button
    Friend WithEvents lvwS_Source As System.Windows.Forms.ListView
    Friend WithEvents btnS_DestinationAddSerial As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtS_DestinationSerialNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lblL_DestinationQtyStatus As System.Windows.Forms.Label
    Friend WithEvents lblL_SourceQtyStatus As System.Windows.Forms.Label
    Friend WithEvents pnlL_Destination As System.Windows.Forms.Panel
    Friend WithEvents pnlL_Source As System.Windows.Forms.Panel
    Friend WithEvents pnlC_Source As System.Windows.Forms.Panel
    Friend WithEvents btnC_SourceGetPalletCartons As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtC_SourcePalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents btnC_SourceMoveToDestination As System.Windows.Forms.Button
    Friend WithEvents lvwC_Source As System.Windows.Forms.ListView
    Friend WithEvents pnlC_Destination As System.Windows.Forms.Panel
    Friend WithEvents btnC_DestinationNewPalletNo As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents btnC_DestinationGetPalletCartons As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtC_DestinationPalletNo As WMS_RF3_ControlLibrary.UpperCaseTextBox
    Friend WithEvents lvwC_Destination As System.Windows.Forms.ListView
    Friend WithEvents rbC_Destination As System.Windows.Forms.RadioButton
    Friend WithEvents rbC_Source As System.Windows.Forms.RadioButton
    Friend WithEvents btnC_Grade As WMS_RF3_ControlLibrary.CSButton
    Friend WithEvents txtC_Grade As WMS_RF3_ControlLibrary.UpperCaseTextBox

End Class
