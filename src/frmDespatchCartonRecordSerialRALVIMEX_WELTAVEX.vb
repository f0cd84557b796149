''' <summary>
''' The carton serial screen of frmMiscRecordSerialCartonRALVIMEX_WELTAVEX on the despatch side, opened from the Despatch
''' menu: a carton's serials are checked against the serials the carton holds (picked / packed in it, or despatched in it),
''' and Done hands nothing on to receiving.
''' </summary>
Public Class frmDespatchCartonRecordSerialRALVIMEX_WELTAVEX
    Inherits frmMiscRecordSerialCartonRALVIMEX_WELTAVEX

    ''' <summary>
    ''' The serials of the carton last scanned, each with its item.
    ''' </summary>
    Private m_CartonSerials As New Dictionary(Of String, String)

    Public Sub New()
        MyBase.New()
        ' OpenForm finds the form again under this name.
        Me.Name = "frmDespatchCartonRecordSerialRALVIMEX_WELTAVEX"
    End Sub

    Protected Overrides Function LookupCarton(ByRef SerialCount As Integer) As String
        m_CartonSerials = SP_RF3_QUERY_CARTON_SERIAL_DESPATCH(txtClient.Text, txtCartonNo.Text)
        SerialCount = m_CartonSerials.Count
        For Each ItemNo As String In m_CartonSerials.Values
            Return ItemNo
        Next
        Return ""
    End Function

    Protected Overrides Function LookupSerial(ByVal SerialNo As String) As String
        If m_CartonSerials.ContainsKey(SerialNo) Then Return m_CartonSerials(SerialNo)
        Return ""
    End Function

    Protected Overrides Function LookupSerialInCarton(ByVal SerialNo As String) As String
        Return LookupSerial(SerialNo)
    End Function

    Protected Overrides Function NotFoundText(ByVal IsSerial As Boolean) As String
        If IsSerial Then Return " is not in carton " & txtCartonNo.Text & "!"
        Return " holds no picked or despatched serials!"
    End Function

    Protected Overrides Sub HandOn()
    End Sub
End Class
