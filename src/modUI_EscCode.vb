Module modUI_EscCode
    ' Find and replace the escape code
    Private s As String

    ''' <summary>
    ''' Text2 is passed the inverse of clsGS1_128.ProcessingEnabled, so its flag is True only while
    ''' GS1-128 processing is off.
    ''' </summary>
    Public Sub ProcessText2(ByRef InTextbox As WMS_RF3_ControlLibrary.CSTextBox)
        ' ====================================================
        ' Description: Replace the escape code
        ' Parameters: <ByRef InTextbox As WMS_RF3_ControlLibrary.CSTextBox> define current textbox
        ' ====================================================

        s = InTextbox.Text2(Not clsGS1_128.ProcessingEnabled)
        ' The text is written back only when Text2 returned something different, so an unchanged
        ' field is left untouched.
        If s <> InTextbox.Text Then
            InTextbox.Text = s
        End If
    End Sub

    Public Sub ProcessText2(ByRef InTextbox As WMS_RF3_ControlLibrary.CSComboBox)
        ' ====================================================
        ' Description: Replace the escape code
        ' Parameters: <ByRef InTextbox As WMS_RF3_ControlLibrary.CSComboBox> define current combo box
        ' ====================================================

        s = InTextbox.Text2(Not clsGS1_128.ProcessingEnabled)
        If s <> InTextbox.Text Then
            InTextbox.Text = s
        End If
    End Sub
End Module
