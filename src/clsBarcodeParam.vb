''' <summary>
''' Reads a carton label scanned on the Solvimex receiving screens: a GS1-128 barcode with the
''' item (02 or 01), batch (10), carton (SSCC 00) and quantity (37). DataReadFlag tells whether
''' the last scan was such a label.
''' </summary>
Public Class clsBarcodeParam

  Private m_DataReadFlag As Boolean = False
  Private m_ItemNo As String = ""
  Private m_BatchNo As String = ""
  Private m_CartonNo As String = ""
  Private m_QtyText As String = ""

  Public Sub Parse(ByVal InText As String)
    Dim Flag37 As Boolean = clsGS1_128.Flag37

    ' The quantity is part of these labels, so it is read whatever the device's setting.
    clsGS1_128.Flag37 = True
    clsGS1_128.Parse(InText)
    clsGS1_128.Flag37 = Flag37

    m_DataReadFlag = clsGS1_128.IsGS1_128 And clsGS1_128.ItemNo <> "" And clsGS1_128.SSCC <> ""
    If m_DataReadFlag Then
      m_ItemNo = clsGS1_128.ItemNo
      m_BatchNo = clsGS1_128.BatchNo
      m_CartonNo = clsGS1_128.SSCC
      m_QtyText = clsGS1_128.Count
    Else
      m_ItemNo = ""
      m_BatchNo = ""
      m_CartonNo = ""
      m_QtyText = ""
    End If
  End Sub

  Public ReadOnly Property DataReadFlag() As Boolean
    Get
      Return m_DataReadFlag
    End Get
  End Property

  Public ReadOnly Property ItemNo() As String
    Get
      Return m_ItemNo
    End Get
  End Property

  Public ReadOnly Property BatchNo() As String
    Get
      Return m_BatchNo
    End Get
  End Property

  Public ReadOnly Property CartonNo() As String
    Get
      Return m_CartonNo
    End Get
  End Property

  Public ReadOnly Property QtyText() As String
    Get
      Return m_QtyText
    End Get
  End Property

End Class
