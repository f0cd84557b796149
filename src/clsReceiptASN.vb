' Loads the open lines of one receipt for one client from a stored procedure into a list of
' clsReceiptASNLine objects. The constructor loads at once when both keys are given; otherwise a
' caller sets Client and ReceiptNo and then calls GetReceiptASNOpenItems. Each load clears and
' refills the same list that OpenItemsList returns, so a caller holding that list sees it change.
' Two line record classes with matching fields follow, and each has a Clear that resets it to
' blanks, zeros and a fixed date.
Option Strict On
Option Explicit On
Option Compare Binary

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Public Class clsReceiptASN
    ''' <summary>
    ''' The commands and the reader are fields reused by every load on this instance, not objects
    ''' created for each call.
    ''' </summary>
    Private cmd1 As New SqlCommand
    Private cmd2 As New SqlCommand
    Private cmd3 As New SqlCommand
    Private rdr As SqlDataReader

#Region "Class Properties + Methods"

    ''' <summary>
    ''' If either argument is empty, no query runs and the list stays empty until both properties
    ''' are set and a load is called.
    ''' </summary>
    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InReceiptNo As String = "")
        m_Client = InClient
        m_ReceiptNo = InReceiptNo
        If m_Client <> "" And m_ReceiptNo <> "" Then
            GetReceiptASNOpenItems()
        End If
    End Sub

    Private m_Client As String
    Public Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal Value As String)
            m_Client = Value
        End Set
    End Property

    Private m_ReceiptNo As String
    Public Property ReceiptNo() As String
        Get
            Return m_ReceiptNo
        End Get
        Set(ByVal Value As String)
            m_ReceiptNo = Value
        End Set
    End Property

    Private m_ReceiptASNItemList As New List(Of clsReceiptASNLine)
    Public ReadOnly Property OpenItemsList() As List(Of clsReceiptASNLine)
        Get
            Return m_ReceiptASNItemList
        End Get
    End Property

    Private Sub InitCommandText()
        ' Or evaluates both sides. If either command has no text, cmd1's parameters are cleared
        ' and added again.
        If cmd1.CommandText = "" Or cmd2.CommandText = "" Then

            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.CommandText = "rf3_receipt_get_asn_item_qty" 'Bring back all outstanding qty, not just BIN0 qty
            cmd1.Parameters.Clear()
            cmd1.Parameters.Add(New SqlParameter("@client", ""))
            cmd1.Parameters.Add(New SqlParameter("@receipt_no", ""))
            cmd1.Parameters.Add(New SqlParameter("@mode", "O"))
            cmd1.Parameters.Add(New SqlParameter("@attr", "*"))

        End If
    End Sub
#End Region

#Region "Get Data"

    Public Sub GetReceiptASNOpenItems()
        ' The list is cleared before the key check, so a call with a missing client or receipt
        ' number leaves it empty instead of holding the previous receipt's lines.
        m_ReceiptASNItemList.Clear()
        If m_Client = "" Or m_ReceiptNo = "" Then
            Exit Sub
        End If

        InitCommandText()
        TestConnection(cmd1)

        ' The lookups by name work only because InitCommandText has just added these parameters.
        cmd1.Parameters("@client").Value = m_Client
        cmd1.Parameters("@receipt_no").Value = m_ReceiptNo
        Try
            ' If the command fails, the error goes to the caller with the list empty.
            rdr = cmd1.ExecuteReader()
        Catch ex As Exception
            Throw
        End Try

        Dim Loop1 As Integer = 0
        Dim ASNLine As clsReceiptASNLine
        ' Any error while reading stops the loop, empties the list and goes to the caller. The
        ' reader is still closed below.
        Try
            ' Each returned row becomes one new line object, added in the order the procedure
            ' returns the rows; nothing sorts them or merges duplicates.
            While rdr.Read
                Loop1 += 1

                ' The new object is not cleared first. Fields this loop never sets keep their type
                ' defaults: ASNLineNo, ReceiptDate, Status, SupplierName and UDF6 to UDF10 hold 0,
                ' Nothing for the strings, or Date's default value.
                ASNLine = New clsReceiptASNLine
                With ASNLine
                    .ItemNo = rdr("item_no").ToString
                    ' Numeric and date columns go through DBDouble and DBDate. Text columns use
                    ' ToString, which turns a database null into an empty string.
                    .QtyReq = DBDouble(rdr("qty_requested"))
                    .QtyRcvd = DBDouble(rdr("qty_received"))
                    .QtyBal = DBDouble(rdr("qty_outstanding"))
                    .UOM = rdr("uom").ToString
                    .Grade = rdr("grade").ToString
                    .LotNo = rdr("lot_no").ToString
                    .BatchNo = rdr("batch_no").ToString
                    ' Reading a column by name throws when the result set lacks that column, and
                    ' this guard lets the row load with a blank description. The other columns
                    ' have no guard, so a missing one ends the whole load through the outer Catch.
                    Try
                        .ItemDescription = rdr("item_description").ToString
                    Catch ex As Exception
                        .ItemDescription = "" 'If item not found, description will be blank. Continue processing.
                    End Try
                    .ItemSize = rdr("item_size").ToString
                    .ItemColor = rdr("item_color").ToString
                    .ItemClass = rdr("item_class").ToString
                    .Supplier = rdr("supplier").ToString
                    .Owner = rdr("owner").ToString
                    .CountryOrigin = rdr("country_origin").ToString
                    .PPQPacking = rdr("ppq_packing").ToString
                    .PPQQty = DBDouble(rdr("ppq_qty"))
                    .Remarks = rdr("remark").ToString
                    .UDF1 = rdr("udf1").ToString
                    .UDF2 = rdr("udf2").ToString
                    .UDF3 = rdr("udf3").ToString
                    .UDF4 = rdr("udf4").ToString
                    .UDF5 = rdr("udf5").ToString
                    .ExpiryDate = DBDate(rdr("expiry_date"))
                    .MfgDate = DBDate(rdr("prod_date"))
                End With

                m_ReceiptASNItemList.Add(ASNLine)

            End While
        Catch ex As Exception
            m_ReceiptASNItemList.Clear()
            Throw
        Finally
            Try
                ' An SqlException from Close is swallowed so it cannot replace an error already on
                ' its way to the caller.
                rdr.Close()
            Catch SQLex As SqlException
            End Try
        End Try
    End Sub

#End Region

End Class

''' <summary>
''' Only public fields and a reset method. A new instance holds Nothing in its strings until Clear
''' or the loader sets them.
''' </summary>
Public Class clsReceiptASNLine

    Public ASNLineNo As Integer
    Public ReceiptDate As Date
    Public ItemNo As String
    Public ItemDescription As String
    Public UOM As String
    Public QtyReq As Double
    Public QtyRcvd As Double
    Public QtyBal As Double
    Public Status As String
    Public Supplier As String
    Public SupplierName As String
    Public Grade As String
    Public BatchNo As String
    Public LotNo As String
    Public ItemSize As String
    Public ItemColor As String
    Public ItemClass As String
    Public Owner As String
    Public CountryOrigin As String
    Public PPQPacking As String
    Public PPQQty As Double
    Public Remarks As String
    Public UDF1 As String
    Public UDF2 As String
    Public UDF3 As String
    Public UDF4 As String
    Public UDF5 As String
    Public UDF6 As String
    Public UDF7 As String
    Public UDF8 As String
    Public UDF9 As String
    Public UDF10 As String
    Public ExpiryDate As Date
    Public MfgDate As Date

    ''' <summary>
    ''' Resets every field to blanks and zeros, and ReceiptDate, ExpiryDate and MfgDate to the one
    ''' fixed date built here. Code that tests for a reset line must compare against that date, not
    ''' against Date's default.
    ''' </summary>
    Public Sub Clear()
        ASNLineNo = 0
        Status = ""
        Supplier = ""
        SupplierName = ""
        ReceiptDate = New DateTime(1900, 1, 1)
        ItemNo = ""
        ItemDescription = ""
        QtyReq = 0
        QtyRcvd = 0
        QtyBal = 0
        UOM = ""
        Grade = ""
        BatchNo = ""
        LotNo = ""
        ItemSize = ""
        ItemColor = ""
        ItemClass = ""

        Owner = ""
        CountryOrigin = ""
        PPQPacking = ""
        PPQQty = 0
        Remarks = ""
        UDF1 = ""
        UDF2 = ""
        UDF3 = ""
        UDF4 = ""
        UDF5 = ""
        UDF6 = ""
        UDF7 = ""
        UDF8 = ""
        UDF9 = ""
        UDF10 = ""
        ExpiryDate = New DateTime(1900, 1, 1)
        MfgDate = New DateTime(1900, 1, 1)
    End Sub

End Class

''' <summary>
''' Same field set as clsReceiptASNLine, with ConsolLineNo in place of ASNLineNo. Nothing here
''' converts between the two classes, so values must be copied field by field.
''' </summary>
Public Class clsReceiptASNLineConsol

    Public ConsolLineNo As Integer
    Public ReceiptDate As Date
    Public ItemNo As String
    Public ItemDescription As String
    Public UOM As String
    Public QtyReq As Double
    Public QtyRcvd As Double
    Public QtyBal As Double
    Public Status As String
    Public Supplier As String
    Public SupplierName As String
    Public Grade As String
    Public BatchNo As String
    Public LotNo As String
    Public ItemSize As String
    Public ItemColor As String
    Public ItemClass As String

    Public Owner As String
    Public CountryOrigin As String
    Public PPQPacking As String
    Public PPQQty As Double
    Public Remarks As String
    Public UDF1 As String
    Public UDF2 As String
    Public UDF3 As String
    Public UDF4 As String
    Public UDF5 As String
    Public UDF6 As String
    Public UDF7 As String
    Public UDF8 As String
    Public UDF9 As String
    Public UDF10 As String
    Public ExpiryDate As Date
    Public MfgDate As Date


    ''' <summary>
    ''' Resets the same way as clsReceiptASNLine.Clear, using the same fixed date for all three date
    ''' fields.
    ''' </summary>
    Public Sub Clear()
        ConsolLineNo = 0
        Status = ""
        Supplier = ""
        SupplierName = ""
        ReceiptDate = New DateTime(1900, 1, 1)
        ItemNo = ""
        ItemDescription = ""
        QtyReq = 0
        QtyRcvd = 0
        QtyBal = 0
        UOM = ""
        Grade = ""
        BatchNo = ""
        LotNo = ""
        ItemSize = ""
        ItemColor = ""
        ItemClass = ""
        Owner = ""
        CountryOrigin = ""
        PPQPacking = ""
        PPQQty = 0
        Remarks = ""
        UDF1 = ""
        UDF2 = ""
        UDF3 = ""
        UDF4 = ""
        UDF5 = ""
        UDF6 = ""
        UDF7 = ""
        UDF8 = ""
        UDF9 = ""
        UDF10 = ""
        ExpiryDate = New DateTime(1900, 1, 1)
        MfgDate = New DateTime(1900, 1, 1)
    End Sub

End Class
