''' <summary>
''' Loads one item record's attributes by record number through the stored procedure
''' rf3_get_recnum_info, then compares them with another instance and reports any mismatches.
''' Setting RecNum, constructing with a number, or calling Refresh runs GetRecNumInfo, which clears
''' every field and then fills the read-only properties from the first returned row. IsEquivalent is
''' called on the selected record with the required record as argument and returns a bit mask of
''' FAILCODE values. That mask, together with the same required instance, is then passed to
''' UnmatchAttributesErrorMsg to build the text shown to the user. Each instance keeps and reuses
''' its own SqlCommand.
''' </summary>
Public Class clsRecnumInfo
#Region "   C O N S T R U C T O R   &   D E S T R U C T O R"
    ''' <summary>
    ''' Each code above COMPARE_RECNUM_NOT_EXIST is a distinct power of two, so several failures can
    ''' be OR-ed into one result and tested one by one with And.
    ''' </summary>
    Public Enum FAILCODE As Long
        RECNUM_NOT_EXIST = 1
        ''' <summary>
        ''' With no explicit value this member takes the next number, 2, so it shares no bit with
        ''' RECNUM_NOT_EXIST or FAIL_CLIENT.
        ''' </summary>
        COMPARE_RECNUM_NOT_EXIST
        FAIL_CLIENT = 4
        FAIL_ITEM_NO = 8
        FAIL_GRADE = 16
        FAIL_BATCH_NO = 32
        FAIL_LOT_NO = 64
        FAIL_EXPIRY_DATE = 128
        FAIL_MFG_DATE = 256
        FAIL_ITEM_SIZE = 512
        FAIL_ITEM_COLOR = 1024
        FAIL_ITEM_CLASS = 2048
        FAIL_COUNTRY_ORIGIN = 4096
        FAIL_SUPPLIER = 8192
    End Enum
    ''' <summary>
    ''' m_RecNum already holds -1 from its initializer when this runs, so New(-1) returns at once
    ''' without clearing: the string fields stay Nothing and RecordExists stays False.
    ''' </summary>
    Public Sub New(ByVal InRecNum As Long)
        If InRecNum = m_RecNum Then Exit Sub

        m_RecNum = InRecNum

        Call GetRecNumInfo()
    End Sub
#End Region

#Region "   P R O P E R T I E S   &   M E T H O D S"
    Private m_RecNum As Long = -1
    Public Property RecNum() As Long   'recnum of the item (usually used as a 'required recnum in the parent module)
        Get
            Return m_RecNum
        End Get
        Set(ByVal Value As Long)
            ' Assigning the current number again skips the database round trip; call Refresh to
            ' reload the same number.
            If Value = m_RecNum Then Exit Property
            m_RecNum = Value

            Call GetRecNumInfo()
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Re-reads the current RecNum unconditionally, unlike the RecNum setter, which ignores an
    ''' unchanged value.
    ''' </summary>
    Public Sub Refresh()
        Call GetRecNumInfo()
    End Sub
    ''' <summary>
    ''' Built once per instance by InitCommandText and reused on every lookup; rdr holds only the
    ''' reader of the latest lookup.
    ''' </summary>
    Private cmd1 As New SqlClient.SqlCommand
    Private rdr As SqlClient.SqlDataReader
    Private Sub InitCommandText()
        With cmd1
            ' An empty CommandText marks a command that has not been set up yet, so the procedure
            ' name and the @rec_num parameter are added only once and repeat lookups do not
            ' duplicate the parameter.
            If .CommandText = "" Then
                .CommandType = CommandType.StoredProcedure
                .CommandText = "rf3_get_recnum_info"

                ' The 0 here is a placeholder, because GetRecNumInfo writes the real record number
                ' into this parameter before each execution.
                .Parameters.Add(New SqlClient.SqlParameter("@rec_num", 0))

            End If
        End With
    End Sub
    ''' <summary>
    ''' Clears all fields first, so a non-positive number, an empty result or a read error leaves
    ''' the cleared defaults with RecordExists False. Only a successful row read sets RecordExists
    ''' True.
    ''' </summary>
    Private Sub GetRecNumInfo()
        Call ClearRecNumInfo()

        ' Zero, negative numbers and the initial -1 never reach the database; the object stays in
        ' its cleared state.
        If m_RecNum <= 0 Then Exit Sub

        Call InitCommandText()

        Call TestConnection(cmd1)

        ' Set after TestConnection and just before execution, so each lookup sends the current
        ' m_RecNum.
        cmd1.Parameters("@rec_num").Value = m_RecNum
        Try
            ' If the query fails, the cleared values stay and the error is passed on to the
            ' caller.
            rdr = cmd1.ExecuteReader
        Catch ex As Exception
            Throw
        End Try

        ' Only the first row is used, because Exit Do leaves after one pass. Any error while
        ' reading is swallowed, which leaves the fields assigned so far and RecordExists still
        ' False.
        Try
            Do While rdr.Read
                m_Client = rdr("client").ToString
                m_ItemNo = rdr("item_no").ToString
                m_Grade = rdr("grade").ToString
                ' Only the exact text "Y" gives True. Any other value, including a database null
                ' (whose ToString is an empty string), gives False.
                m_BondedFlag = IIf(rdr("bonded_flag").ToString = "Y", True, False)
                m_BatchNoFlag = IIf(rdr("batch_no_flag").ToString = "Y", True, False)
                m_BatchNo = rdr("batch_no").ToString
                m_LotNoFlag = IIf(rdr("lot_no_flag").ToString = "Y", True, False)
                m_LotNo = rdr("lot_no").ToString
                m_ExpiryDateFlag = IIf(rdr("expiry_date_flag").ToString = "Y", True, False)
                m_ExpiryDate = DBDate(rdr("expiry_date"))
                m_MfgDateFlag = IIf(rdr("mfg_date_flag").ToString = "Y", True, False)
                m_MfgDate = DBDate(rdr("mfg_date"))
                m_ItemSizeFlag = IIf(rdr("item_size_flag").ToString = "Y", True, False)
                m_ItemSize = rdr("item_size").ToString
                m_ItemColorFlag = IIf(rdr("item_color_flag").ToString = "Y", True, False)
                m_ItemColor = rdr("item_color").ToString
                m_ItemClassFlag = IIf(rdr("item_class_flag").ToString = "Y", True, False)
                m_ItemClass = rdr("item_class").ToString
                m_SerialNoTrackingFlag = IIf(rdr("serial_no_tracking_flag").ToString = "Y", True, False)
                m_CountryOriginFlag = IIf(rdr("country_origin_flag").ToString = "Y", True, False)
                m_CountryOrigin = rdr("country_origin").ToString
                m_SupplierFlag = IIf(rdr("supplier_flag").ToString = "Y", True, False)
                m_Supplier = rdr("supplier").ToString

                ' Set only after every column above was read without error, so a True value means
                ' the whole row was loaded.
                m_RecordExists = True

                Exit Do
            Loop
        Catch ex As Exception
        End Try
        ' Closing sits in its own Try so that a close failure neither hides the data already read
        ' nor reaches the caller.
        Try
            rdr.Close()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Call on the selected record, passing the required record. Client, item number and grade are
    ''' always compared. Each optional attribute is compared only when this instance's own flag is
    ''' set; the required record's flags are ignored. Example: a client mismatch plus a lot number
    ''' mismatch with LotNoFlag set returns 4 Or 64 = 68.
    ''' </summary>
    Public Function IsEquivalent(ByRef InRequiredRecnumInfo As clsRecnumInfo) As Integer
        'Return    :  0 --- is equivalent
        '          : >0 --- not equivalent
        Const c_ResultOK As Integer = 0
        Dim Result As Integer = c_ResultOK
        ' Tab is True and never changes, so none of the early returns below is taken and every
        ' failing check adds its bit to the result.
        Dim Tab As Boolean = True 'good practice to use flow control table

        ' A missing record still goes through the remaining checks using its cleared values. If
        ' neither record exists, the result includes 1 Or 2 = 3, and any field that differs from
        ' the other side's cleared value adds its own bit.
        If Not InRequiredRecnumInfo.RecordExists Then
            Result = Result Or FAILCODE.RECNUM_NOT_EXIST
            If Tab = False Then Return Result
        End If
        If Not m_RecordExists Then
            Result = Result Or FAILCODE.COMPARE_RECNUM_NOT_EXIST
            If Tab = False Then Return Result
        End If
        ' Strings are compared with VB's <> operator, so the result depends on the file's Option
        ' Compare setting.
        If InRequiredRecnumInfo.Client <> m_Client Then
            Result = Result Or FAILCODE.FAIL_CLIENT
            If Tab = False Then Return Result
        End If
        If InRequiredRecnumInfo.ItemNo <> m_ItemNo Then
            Result = Result Or FAILCODE.FAIL_ITEM_NO
            If Tab = False Then Return Result
        End If
        If InRequiredRecnumInfo.Grade <> m_Grade Then
            Result = Result Or FAILCODE.FAIL_GRADE
            If Tab = False Then Return Result
        End If
        ' From here on each check is skipped entirely when this record's flag is False, whatever
        ' the required record holds.
        If m_BatchNoFlag Then
            If InRequiredRecnumInfo.BatchNo <> m_BatchNo Then
                Result = Result Or FAILCODE.FAIL_BATCH_NO
                If Tab = False Then Return Result
            End If
        End If
        If m_LotNoFlag Then
            If InRequiredRecnumInfo.LotNo <> m_LotNo Then
                Result = Result Or FAILCODE.FAIL_LOT_NO
                If Tab = False Then Return Result
            End If
        End If
        If m_ExpiryDateFlag Then
            ' Dates are compared as whole Date values, so a difference in the time part alone also
            ' counts as a mismatch. Two cleared records both hold 1/1/1900 and compare equal.
            If InRequiredRecnumInfo.ExpiryDate <> m_ExpiryDate Then
                Result = Result Or FAILCODE.FAIL_EXPIRY_DATE
                If Tab = False Then Return Result
            End If
        End If
        If m_MfgDateFlag Then
            If InRequiredRecnumInfo.MfgDate <> m_MfgDate Then
                Result = Result Or FAILCODE.FAIL_MFG_DATE
                If Tab = False Then Return Result
            End If
        End If
        If m_ItemSizeFlag Then
            If InRequiredRecnumInfo.ItemSize <> m_ItemSize Then
                Result = Result Or FAILCODE.FAIL_ITEM_SIZE
                If Tab = False Then Return Result
            End If
        End If
        If m_ItemColorFlag Then
            If InRequiredRecnumInfo.ItemColor <> m_ItemColor Then
                Result = Result Or FAILCODE.FAIL_ITEM_COLOR
                If Tab = False Then Return Result
            End If
        End If
        If m_ItemClassFlag Then
            If InRequiredRecnumInfo.ItemClass <> m_ItemClass Then
                Result = Result Or FAILCODE.FAIL_ITEM_CLASS
                If Tab = False Then Return Result
            End If
        End If
        If m_CountryOriginFlag Then
            If InRequiredRecnumInfo.CountryOrigin <> m_CountryOrigin Then
                Result = Result Or FAILCODE.FAIL_COUNTRY_ORIGIN
                If Tab = False Then Return Result
            End If
        End If
        If m_SupplierFlag Then
            If InRequiredRecnumInfo.Supplier <> m_Supplier Then
                Result = Result Or FAILCODE.FAIL_SUPPLIER
                If Tab = False Then Return Result
            End If
        End If

        ' Zero means every applicable attribute matched; any other value is the OR of the failing
        ' FAILCODE bits.
        Return Result
    End Function
    ''' <summary>
    ''' Expects a code from IsEquivalent called on this instance with the same required instance, so
    ''' that the left value on each line is the selected record and the value in parentheses is the
    ''' required one. Bits 1 and 2 produce no detail line; only the header is written for them.
    ''' </summary>
    Public Function UnmatchAttributesErrorMsg(ByVal InIsEquivalentResultCode As Integer, ByRef InRequiredRecnumInfo As clsRecnumInfo) As String
        Dim sb As System.Text.StringBuilder

        Dim Result As String = ""

        ' A zero code gives an empty string, so a caller can test the result for emptiness instead
        ' of re-checking the code.
        If InIsEquivalentResultCode = 0 Then Return Result

        sb = New Text.StringBuilder
        sb.Append("Attributes of selected item do not match " & _
                  "required attributes!")
        ' Appends two carriage returns (vbCr, repeated twice) between the heading and the record
        ' numbers. Every later line ends with vbCrLf instead.
        sb.Append(vbCr, 2)
        sb.Append("Selected Recnum ")
        sb.Append(m_RecNum.ToString)
        sb.Append(" ( Required Recnum ")
        sb.Append(InRequiredRecnumInfo.RecNum.ToString)
        sb.Append(" )")
        sb.Append(vbCrLf)
        ' Each block tests one bit with And. Example: code 68 = 4 Or 64 produces exactly two
        ' detail lines, Client and Lot No, in the fixed order of these blocks.
        If (InIsEquivalentResultCode And FAILCODE.FAIL_CLIENT) = FAILCODE.FAIL_CLIENT Then
            sb.Append("Client : ")
            sb.Append(m_Client)
            sb.Append(" ( ")
            sb.Append(InRequiredRecnumInfo.Client)
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If
        If (InIsEquivalentResultCode And FAILCODE.FAIL_ITEM_NO) = FAILCODE.FAIL_ITEM_NO Then
            sb.Append("Item No : ")
            sb.Append(m_ItemNo)
            sb.Append(" ( ")
            sb.Append(InRequiredRecnumInfo.ItemNo)
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If
        If (InIsEquivalentResultCode And FAILCODE.FAIL_GRADE) = FAILCODE.FAIL_GRADE Then
            sb.Append("Grade : ")
            sb.Append(m_Grade)
            sb.Append(" ( ")
            sb.Append(InRequiredRecnumInfo.Grade)
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If
        If (InIsEquivalentResultCode And FAILCODE.FAIL_BATCH_NO) = FAILCODE.FAIL_BATCH_NO Then
            sb.Append("Batch No : ")
            sb.Append(m_BatchNo)
            sb.Append(" ( ")
            sb.Append(InRequiredRecnumInfo.BatchNo)
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If
        If (InIsEquivalentResultCode And FAILCODE.FAIL_LOT_NO) = FAILCODE.FAIL_LOT_NO Then
            sb.Append("Lot No : ")
            sb.Append(m_LotNo)
            sb.Append(" ( ")
            sb.Append(InRequiredRecnumInfo.LotNo)
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If
        If (InIsEquivalentResultCode And FAILCODE.FAIL_EXPIRY_DATE) = FAILCODE.FAIL_EXPIRY_DATE Then
            sb.Append("Expiry Date : ")
            ' Both dates go through TextDate with the current user's profile format, so the
            ' message follows that user's date setting rather than the system culture.
            sb.Append(TextDate(m_ExpiryDate, g_UserProfile.DateFormat))
            sb.Append(" ( ")
            sb.Append(TextDate(InRequiredRecnumInfo.ExpiryDate, g_UserProfile.DateFormat))
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If
        If (InIsEquivalentResultCode And FAILCODE.FAIL_MFG_DATE) = FAILCODE.FAIL_MFG_DATE Then
            sb.Append("Production Date : ")
            sb.Append(TextDate(m_MfgDate, g_UserProfile.DateFormat))
            sb.Append(" ( ")
            sb.Append(TextDate(InRequiredRecnumInfo.MfgDate, g_UserProfile.DateFormat))
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If
        If (InIsEquivalentResultCode And FAILCODE.FAIL_ITEM_SIZE) = FAILCODE.FAIL_ITEM_SIZE Then
            sb.Append("Item Size : ")
            sb.Append(m_ItemSize)
            sb.Append(" ( ")
            sb.Append(InRequiredRecnumInfo.ItemSize)
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If
        If (InIsEquivalentResultCode And FAILCODE.FAIL_ITEM_COLOR) = FAILCODE.FAIL_ITEM_COLOR Then
            sb.Append("Item Color : ")
            sb.Append(m_ItemColor)
            sb.Append(" ( ")
            sb.Append(InRequiredRecnumInfo.ItemColor)
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If
        If (InIsEquivalentResultCode And FAILCODE.FAIL_ITEM_CLASS) = FAILCODE.FAIL_ITEM_CLASS Then
            sb.Append("Item Class : ")
            sb.Append(m_ItemClass)
            sb.Append(" ( ")
            sb.Append(InRequiredRecnumInfo.ItemClass)
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If
        If (InIsEquivalentResultCode And FAILCODE.FAIL_COUNTRY_ORIGIN) = FAILCODE.FAIL_COUNTRY_ORIGIN Then
            sb.Append("Country of Origin : ")
            sb.Append(m_CountryOrigin)
            sb.Append(" ( ")
            sb.Append(InRequiredRecnumInfo.CountryOrigin)
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If
        If (InIsEquivalentResultCode And FAILCODE.FAIL_SUPPLIER) = FAILCODE.FAIL_SUPPLIER Then
            sb.Append("Supplier : ")
            sb.Append(m_Supplier)
            sb.Append(" ( ")
            sb.Append(InRequiredRecnumInfo.Supplier)
            sb.Append(" )")
            sb.Append(vbCrLf)
        End If

        Result = sb.ToString

        Return Result
    End Function

    ''' <summary>
    ''' Defines the state of an empty record: blank strings, False flags, 1/1/1900 for both dates
    ''' and RecordExists False. IsEquivalent compares against these values when either record is
    ''' missing.
    ''' </summary>
    Private Sub ClearRecNumInfo()
        m_Client = ""
        m_ItemNo = ""
        m_Grade = ""
        m_BondedFlag = False
        m_BatchNoFlag = False
        m_BatchNo = ""
        m_LotNoFlag = False
        m_LotNo = ""
        m_ExpiryDateFlag = False
        m_ExpiryDate = #1/1/1900#
        m_MfgDateFlag = False
        m_MfgDate = #1/1/1900#
        m_ItemSizeFlag = False
        m_ItemSize = ""
        m_ItemColorFlag = False
        m_ItemColor = ""
        m_ItemClassFlag = False
        m_ItemClass = ""
        m_SerialNoTrackingFlag = False

        m_CountryOriginFlag = False
        m_CountryOrigin = ""
        m_SupplierFlag = False
        m_Supplier = ""

        m_RecordExists = False
    End Sub

#Region "   P R O P E R T I E S"
    Private m_Client As String
    ReadOnly Property Client() As String
        Get
            Return m_Client
        End Get
    End Property

    Private m_ItemNo As String
    ReadOnly Property ItemNo() As String
        Get
            Return m_ItemNo
        End Get
    End Property

    Private m_Grade As String
    ReadOnly Property Grade() As String
        Get
            Return m_Grade
        End Get
    End Property

    ''' <summary>
    ''' Loaded from bonded_flag but not compared by IsEquivalent or shown by
    ''' UnmatchAttributesErrorMsg.
    ''' </summary>
    Private m_BondedFlag As Boolean
    ReadOnly Property BondedFlag() As Boolean
        Get
            Return m_BondedFlag
        End Get
    End Property

    Private m_BatchNoFlag As Boolean
    ReadOnly Property BatchNoFlag() As Boolean
        Get
            Return m_BatchNoFlag
        End Get
    End Property
    Private m_BatchNo As String
    ReadOnly Property BatchNo() As String
        Get
            Return m_BatchNo
        End Get
    End Property

    Private m_LotNoFlag As Boolean
    ReadOnly Property LotNoFlag() As Boolean
        Get
            Return m_LotNoFlag
        End Get
    End Property
    Private m_LotNo As String
    ReadOnly Property LotNo() As String
        Get
            Return m_LotNo
        End Get
    End Property

    Private m_ExpiryDateFlag As Boolean
    ReadOnly Property ExpiryDateFlag() As Boolean
        Get
            Return m_ExpiryDateFlag
        End Get
    End Property
    Private m_ExpiryDate As Date
    ReadOnly Property ExpiryDate() As Date
        Get
            Return m_ExpiryDate
        End Get
    End Property

    Private m_MfgDateFlag As Boolean
    ReadOnly Property MfgDateFlag() As Boolean
        Get
            Return m_MfgDateFlag
        End Get
    End Property
    Private m_MfgDate As Date
    ReadOnly Property MfgDate() As Date
        Get
            Return m_MfgDate
        End Get
    End Property

    Private m_ItemSizeFlag As Boolean
    ReadOnly Property ItemSizeFlag() As Boolean
        Get
            Return m_ItemSizeFlag
        End Get
    End Property
    Private m_ItemSize As String
    ReadOnly Property ItemSize() As String
        Get
            Return m_ItemSize
        End Get
    End Property

    Private m_ItemColorFlag As Boolean
    ReadOnly Property ItemColorFlag() As Boolean
        Get
            Return m_ItemColorFlag
        End Get
    End Property
    Private m_ItemColor As String
    ReadOnly Property ItemColor() As String
        Get
            Return m_ItemColor
        End Get
    End Property

    Private m_ItemClassFlag As Boolean
    ReadOnly Property ItemClassFlag() As Boolean
        Get
            Return m_ItemClassFlag
        End Get
    End Property
    Private m_ItemClass As String
    ReadOnly Property ItemClass() As String
        Get
            Return m_ItemClass
        End Get
    End Property

    ''' <summary>
    ''' Loaded and exposed only; no comparison or message in this class uses it.
    ''' </summary>
    Private m_SerialNoTrackingFlag As Boolean
    ReadOnly Property SerialNoTrackingFlag() As Boolean
        Get
            Return m_SerialNoTrackingFlag
        End Get
    End Property

    Private m_CountryOriginFlag As Boolean
    ReadOnly Property CountryOriginFlag() As Boolean
        Get
            Return m_CountryOriginFlag
        End Get
    End Property

    Private m_CountryOrigin As String
    ReadOnly Property CountryOrigin() As String
        Get
            Return m_CountryOrigin
        End Get
    End Property

    Private m_SupplierFlag As Boolean
    ReadOnly Property SupplierFlag() As Boolean
        Get
            Return m_SupplierFlag
        End Get
    End Property

    Private m_Supplier As String
    ReadOnly Property Supplier() As String
        Get
            Return m_Supplier
        End Get
    End Property

    ''' <summary>
    ''' Reports whether the most recent lookup read a full row. It is False after clearing, for
    ''' non-positive numbers, and when no row came back.
    ''' </summary>
    Private m_RecordExists As Boolean
    ReadOnly Property RecordExists() As Boolean
        Get
            Return m_RecordExists
        End Get

    End Property
#End Region
End Class
