''' <summary>
''' The carton serial screen of frmMiscRecordSerialCartonRALVIMEX_WELTAVEX, opened from the Despatch menu.
''' </summary>
Public Class frmDespatchCartonRecordSerialRALVIMEX_WELTAVEX
    Inherits frmMiscRecordSerialCartonRALVIMEX_WELTAVEX

    Public Sub New()
        MyBase.New()
        ' OpenForm finds the form again under this name.
        Me.Name = "frmDespatchCartonRecordSerialRALVIMEX_WELTAVEX"
    End Sub
End Class
