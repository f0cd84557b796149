''' <summary>
''' Holds one pick line as public fields, plus five properties that read and write PH_UDF1 to
''' PH_UDF5 under the names UDF1 to UDF5, and a Clear method that resets the line. Code that reuses
''' one instance across lines should call Clear between them, because fields otherwise keep their
''' last assigned values. Clear sets strings to empty, numbers to zero and dates to 1/1/1900.
''' </summary>
Public Class clsPickLine
    Public Status As String
    Public Customer As String
    Public CustomerName As String
    Public DeliveryDate As Date 'interface name in SO picklist version
    Public ItemNo As String
    Public ItemDescription As String
    Public QtyReq As Double
    Public QtyPicked As Double
    ''' <summary>
    ''' QtyBal is stored, not derived; nothing here recomputes it from QtyReq and QtyPicked, so it
    ''' changes only when assigned.
    ''' </summary>
    Public QtyBal As Double
    Public UOM As String
    Public TaskNo As Integer 'interface name in ZBV picklist version
    Public ActivityNo As Integer 'interface name in ZBV picklist version
    ''' <summary>
    ''' TaskActivityNo is its own field and is not computed from TaskNo and ActivityNo.
    ''' </summary>
    Public TaskActivityNo As Integer
    Public PalletNoFrom As String
    Public PalletNoTo As String
    Public ZoneFrom As String
    Public LocationFrom As String
    Public DespatchStation As String
    Public RecNum As Long
    Public ReceiptNo As String
    Public Grade As String
    Public BatchNo As String
    Public LotNo As String
    Public CustomLotNo As String
    Public ItemSize As String
    Public ItemColor As String
    Public ItemClass As String
    Public Supplier As String
    Public Owner As String
    Public CountryOrigin As String
    Public PPQPacking As String
    Public PPQQty As Double
    Public SerialNoFlag As String
    Public SDSerialNo As String 'used only in SO picklist version, when stock_enquiry.serial_no is needed, since SO_det does not store serial_no and SO_Task does not exist
    Public PH_UDF1 As String
    Public PH_UDF2 As String
    Public PH_UDF3 As String
    Public PH_UDF4 As String
    Public PH_UDF5 As String
    Public SO_UDF1 As String '( PH_UDF6 )
    Public SO_UDF2 As String '( PH_UDF7 )
    Public SO_UDF3 As String '( PH_UDF8 )
    Public SO_UDF4 As String '( PH_UDF9 )
    Public SO_UDF5 As String '( PH_UDF10 )
    Public SO_UDF6 As String '( SO_UDF1 )
    Public SO_UDF7 As String '( SO_UDF2 )
    Public SO_UDF8 As String '( SO_UDF3 )
    Public SO_UDF9 As String '( SO_UDF4 )
    Public SO_UDF10 As String '( SO_UDF5 )
    Public SD_UDF1 As String
    Public SD_UDF2 As String
    Public SD_UDF3 As String
    Public SD_UDF4 As String
    Public SD_UDF5 As String
    Public SD_UDF6 As String
    Public SD_UDF7 As String
    Public SD_UDF8 As String
    Public SD_UDF9 As String
    Public SD_UDF10 As String
    Public ExpiryDate As Date
    Public MfgDate As Date
    Public Remark As String
    Public SONo As String
    Public SOLineNo As Integer
    Public CatchWeight As Double
    ' UDF1 to UDF5 are other names for PH_UDF1 to PH_UDF5.
    Public Property UDF1() As String
        Get
            ' Reading or writing UDF1 acts directly on the PH_UDF1 field, so a value set under
            ' either name is seen under the other.
            Return PH_UDF1
        End Get
        Set(ByVal Value As String)
            PH_UDF1 = Value
        End Set
    End Property
    Public Property UDF2() As String
        Get
            Return PH_UDF2
        End Get
        Set(ByVal Value As String)
            PH_UDF2 = Value
        End Set
    End Property
    Public Property UDF3() As String
        Get
            Return PH_UDF3
        End Get
        Set(ByVal Value As String)
            PH_UDF3 = Value
        End Set
    End Property
    Public Property UDF4() As String
        Get
            Return PH_UDF4
        End Get
        Set(ByVal Value As String)
            PH_UDF4 = Value
        End Set
    End Property
    Public Property UDF5() As String
        Get
            Return PH_UDF5
        End Get
        Set(ByVal Value As String)
            PH_UDF5 = Value
        End Set
    End Property
    ''' <summary>
    ''' Resets every field in the class, so a reused instance carries nothing over from its previous
    ''' line. Strings become empty rather than Nothing, so a cleared instance differs from a new
    ''' one.
    ''' </summary>
    Public Sub Clear()
        Status = ""
        Customer = ""
        CustomerName = ""
        ' 1/1/1900 is the cleared date, the same value clsPO uses for an unset header date.
        DeliveryDate = #1/1/1900#
        ItemNo = ""
        ItemDescription = ""
        QtyReq = 0
        QtyPicked = 0
        QtyBal = 0
        UOM = ""
        TaskNo = 0
        ActivityNo = 0
        TaskActivityNo = 0
        PalletNoFrom = ""
        PalletNoTo = ""
        ZoneFrom = ""
        LocationFrom = ""
        DespatchStation = ""
        RecNum = 0
        Grade = ""
        BatchNo = ""
        LotNo = ""
        CustomLotNo = ""
        ItemSize = ""
        ItemColor = ""
        ItemClass = ""
        Supplier = ""
        Owner = ""
        CountryOrigin = ""
        PPQPacking = ""
        PPQQty = 0
        PH_UDF1 = ""
        PH_UDF2 = ""
        PH_UDF3 = ""
        PH_UDF4 = ""
        PH_UDF5 = ""
        SO_UDF1 = ""
        SO_UDF2 = ""
        SO_UDF3 = ""
        SO_UDF4 = ""
        SO_UDF5 = ""
        SO_UDF6 = ""
        SO_UDF7 = ""
        SO_UDF8 = ""
        SO_UDF9 = ""
        SO_UDF10 = ""
        SD_UDF1 = ""
        SD_UDF2 = ""
        SD_UDF3 = ""
        SD_UDF4 = ""
        SD_UDF5 = ""
        SD_UDF6 = ""
        SD_UDF7 = ""
        SD_UDF8 = ""
        SD_UDF9 = ""
        SD_UDF10 = ""
        ExpiryDate = #1/1/1900#
        MfgDate = #1/1/1900#
        Remark = ""
        SONo = ""
        SOLineNo = 0
        CatchWeight = 0

        ' ReceiptNo, SerialNoFlag and SDSerialNo are reset after the rest; the order does not
        ' matter, since each assignment is independent.
        ReceiptNo = ""
        SerialNoFlag = ""
        SDSerialNo = ""
    End Sub
End Class
