''' <summary>
''' Holds one receipt detail line as an in-memory record. Each member is a private field paired with
''' a public property: the getter returns the field and the setter stores the value unchanged. No
''' setter validates, converts or touches another field, so fields can be filled in any order and
''' the object keeps whatever a caller writes. Nothing in this class reads or writes a database, and
''' it keeps no reference to a clsReceiptHeader.
''' </summary>
Public Class clsReceiptDetailLine

    ''' <summary>
    ''' Integer fields start at 0, so a line number that was never assigned reads back as 0, the
    ''' same as an explicit 0.
    ''' </summary>
    Private m_LineNo As Integer
    ''' <summary>
    ''' String fields have no initializer and start as Nothing, not an empty string. VB's = ""
    ''' comparison treats Nothing as equal to "", but calling a method such as Trim on an unassigned
    ''' value raises a NullReferenceException.
    ''' </summary>
    Private m_Status As String
    ''' <summary>
    ''' The PalletNo field is declared here but its property sits near the end of the class; the
    ''' order of declarations has no effect on behaviour.
    ''' </summary>
    Private m_PalletNo As String
    Private m_ItemNo As String
    Private m_ItemDescription As String
    Private m_UOM As String
    ''' <summary>
    ''' Quantity is a Double, so fractional amounts are kept as given; no rounding or sign check is
    ''' applied, and a negative value is stored unchanged.
    ''' </summary>
    Private m_Qty As Double
    Private m_Grade As String
    Private m_LotNo As String
    Private m_BatchNo As String
    Private m_CustomLotNo As String
    Private m_ItemSize As String
    Private m_ItemColor As String
    Private m_ItemClass As String
    ''' <summary>
    ''' Date fields start at Date.MinValue when never set. This is a different value from the
    ''' placeholder date that clsReceiptHeader's clear routine assigns, so code testing for an unset
    ''' date must compare against the value the relevant class actually uses.
    ''' </summary>
    Private m_ExpiryDate As Date
    Private m_MfgDate As Date
    ''' <summary>
    ''' Catch weight, dimensions and weight are Doubles that default to 0; no unit conversion or
    ''' range check happens here.
    ''' </summary>
    Private m_CatchWeight As Double
    Private m_ItemHeight As Double
    Private m_ItemWidth As Double
    Private m_ItemDepth As Double
    Private m_ItemWeight As Double
    Private m_PPQPacking As String
    ''' <summary>
    ''' PPQQty is stored independently of Qty and PPQPacking; nothing here keeps them consistent
    ''' with each other.
    ''' </summary>
    Private m_PPQQty As Double
    Private m_CountryOrigin As String
    Private m_Supplier As String
    Private m_Owner As String
    ''' <summary>
    ''' UDF1 to UDF5 are five free string slots, and this class gives them no meaning or constraint.
    ''' </summary>
    Private m_UDF1 As String
    Private m_UDF2 As String
    Private m_UDF3 As String
    Private m_UDF4 As String
    Private m_UDF5 As String
    Private m_LineRemark As String
    ''' <summary>
    ''' PONo, POLineNo and ASNLineNo are set independently; nothing checks that the line numbers
    ''' belong to the given PONo or that either is non-zero.
    ''' </summary>
    Private m_PONo As String
    Private m_POLineNo As Integer
    Private m_ASNLineNo As Integer
    ''' <summary>
    ''' Nothing links RDReceiptNo to a clsReceiptHeader instance, so keeping it equal to a header's
    ''' ReceiptNo is left to the caller.
    ''' </summary>
    Private m_RDReceiptNo As String

    Public Property LineNo() As Integer
        Get
            Return m_LineNo
        End Get
        Set(ByVal value As Integer)
            m_LineNo = value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return m_Status
        End Get
        Set(ByVal value As String)
            m_Status = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts Nothing or an empty string without complaint, so a line can exist with no item
    ''' number.
    ''' </summary>
    Public Property ItemNo() As String
        Get
            Return m_ItemNo
        End Get
        Set(ByVal value As String)
            m_ItemNo = value
        End Set
    End Property

    Public Property ItemDescription() As String
        Get
            Return m_ItemDescription
        End Get
        Set(ByVal value As String)
            m_ItemDescription = value
        End Set
    End Property

    Public Property UOM() As String
        Get
            Return m_UOM
        End Get
        Set(ByVal value As String)
            m_UOM = value
        End Set
    End Property

    ''' <summary>
    ''' Plain pass-through with no check against PPQQty or CatchWeight.
    ''' </summary>
    Public Property Qty() As Double
        Get
            Return m_Qty
        End Get
        Set(ByVal value As Double)
            m_Qty = value
        End Set
    End Property

    Public Property Grade() As String
        Get
            Return m_Grade
        End Get
        Set(ByVal value As String)
            m_Grade = value
        End Set
    End Property

    Public Property LotNo() As String
        Get
            Return m_LotNo
        End Get
        Set(ByVal value As String)
            m_LotNo = value
        End Set
    End Property

    Public Property BatchNo() As String
        Get
            Return m_BatchNo
        End Get
        Set(ByVal value As String)
            m_BatchNo = value
        End Set
    End Property

    Public Property CustomLotNo() As String
        Get
            Return m_CustomLotNo
        End Get
        Set(ByVal value As String)
            m_CustomLotNo = value
        End Set
    End Property

    Public Property ItemSize() As String
        Get
            Return m_ItemSize
        End Get
        Set(ByVal value As String)
            m_ItemSize = value
        End Set
    End Property

    Public Property ItemColor() As String
        Get
            Return m_ItemColor
        End Get
        Set(ByVal value As String)
            m_ItemColor = value
        End Set
    End Property

    Public Property ItemClass() As String
        Get
            Return m_ItemClass
        End Get
        Set(ByVal value As String)
            m_ItemClass = value
        End Set
    End Property

    ''' <summary>
    ''' No check ties ExpiryDate to MfgDate, so an expiry earlier than manufacture is stored as
    ''' given.
    ''' </summary>
    Public Property ExpiryDate() As Date
        Get
            Return m_ExpiryDate
        End Get
        Set(ByVal value As Date)
            m_ExpiryDate = value
        End Set
    End Property

    Public Property MfgDate() As Date
        Get
            Return m_MfgDate
        End Get
        Set(ByVal value As Date)
            m_MfgDate = value
        End Set
    End Property

    Public Property CatchWeight() As Double
        Get
            Return m_CatchWeight
        End Get
        Set(ByVal value As Double)
            m_CatchWeight = value
        End Set
    End Property

    Public Property ItemHeight() As Double
        Get
            Return m_ItemHeight
        End Get
        Set(ByVal value As Double)
            m_ItemHeight = value
        End Set
    End Property

    Public Property ItemWidth() As Double
        Get
            Return m_ItemWidth
        End Get
        Set(ByVal value As Double)
            m_ItemWidth = value
        End Set
    End Property

    Public Property ItemDepth() As Double
        Get
            Return m_ItemDepth
        End Get
        Set(ByVal value As Double)
            m_ItemDepth = value
        End Set
    End Property

    Public Property ItemWeight() As Double
        Get
            Return m_ItemWeight
        End Get
        Set(ByVal value As Double)
            m_ItemWeight = value
        End Set
    End Property

    Public Property PPQPacking() As String
        Get
            Return m_PPQPacking
        End Get
        Set(ByVal value As String)
            m_PPQPacking = value
        End Set
    End Property

    Public Property PPQQty() As Double
        Get
            Return m_PPQQty
        End Get
        Set(ByVal value As Double)
            m_PPQQty = value
        End Set
    End Property

    Public Property CountryOrigin() As String
        Get
            Return m_CountryOrigin
        End Get
        Set(ByVal value As String)
            m_CountryOrigin = value
        End Set
    End Property

    Public Property Supplier() As String
        Get
            Return m_Supplier
        End Get
        Set(ByVal value As String)
            m_Supplier = value
        End Set
    End Property

    Public Property Owner() As String
        Get
            Return m_Owner
        End Get
        Set(ByVal value As String)
            m_Owner = value
        End Set
    End Property

    Public Property UDF1() As String
        Get
            Return m_UDF1
        End Get
        Set(ByVal value As String)
            m_UDF1 = value
        End Set
    End Property

    Public Property UDF2() As String
        Get
            Return m_UDF2
        End Get
        Set(ByVal value As String)
            m_UDF2 = value
        End Set
    End Property

    Public Property UDF3() As String
        Get
            Return m_UDF3
        End Get
        Set(ByVal value As String)
            m_UDF3 = value
        End Set
    End Property

    Public Property UDF4() As String
        Get
            Return m_UDF4
        End Get
        Set(ByVal value As String)
            m_UDF4 = value
        End Set
    End Property

    Public Property UDF5() As String
        Get
            Return m_UDF5
        End Get
        Set(ByVal value As String)
            m_UDF5 = value
        End Set
    End Property

    Public Property LineRemark() As String
        Get
            Return m_LineRemark
        End Get
        Set(ByVal value As String)
            m_LineRemark = value
        End Set
    End Property

    Public Property PONo() As String
        Get
            Return m_PONo
        End Get
        Set(ByVal value As String)
            m_PONo = value
        End Set
    End Property

    Public Property POLineNo() As Integer
        Get
            Return m_POLineNo
        End Get
        Set(ByVal value As Integer)
            m_POLineNo = value
        End Set
    End Property

    Public Property ASNLineNo() As Integer
        Get
            Return m_ASNLineNo
        End Get
        Set(ByVal value As Integer)
            m_ASNLineNo = value
        End Set
    End Property

    ''' <summary>
    ''' Read and written independently of the header's PalletList; nothing checks that the pallet
    ''' appears there.
    ''' </summary>
    Public Property PalletNo() As String
        Get
            Return m_PalletNo
        End Get
        Set(ByVal value As String)
            m_PalletNo = value
        End Set
    End Property

    ''' <summary>
    ''' Read and written independently of any header instance, so changing it does not move the line
    ''' to another receipt object.
    ''' </summary>
    Public Property RDReceiptNo() As String
        Get
            Return m_RDReceiptNo
        End Get
        Set(ByVal value As String)
            m_RDReceiptNo = value
        End Set
    End Property

End Class
