Option Explicit On

Imports System.Data.SqlClient
Imports System.Collections.Generic

''' <summary>
''' The receipt detail lines of one client's receipt, read by rf3_receipt_get_receipt_detail.
''' GetReceiptDetailByPalletNo fills ReceiptDetailList with the lines received on one pallet; with
''' no receipt number, the lines of that pallet on any receipt of the client.
''' </summary>
Public Class clsReceiptDetail

    Private rdr As SqlDataReader

    Private m_Client As String = ""
    Private m_ReceiptNo As String = ""
    ''' <summary>
    ''' Reused by every call and exposed as the same object through ReceiptDetailList, so a
    ''' reference held by a caller sees the next call's contents.
    ''' </summary>
    Private m_ReceiptDetailList As New List(Of clsReceiptDetailLine)

    ''' <summary>
    ''' Neither key is checked here. The receipt number can be given only through this constructor,
    ''' while Client can also be set later.
    ''' </summary>
    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InReceiptNo As String = "")
        m_Client = InClient
        m_ReceiptNo = InReceiptNo
    End Sub

    ''' <summary>
    ''' Clears the list first, so a blank key or a failed query leaves it empty.
    ''' </summary>
    Public Sub GetReceiptDetailByPalletNo(ByVal InPalletNo As String)
        m_ReceiptDetailList.Clear()

        ' A blank receipt number does not stop the query; it is passed on as an empty string.
        If m_Client = "" Or InPalletNo = "" Then
            Exit Sub
        End If

        Dim cmd As New SqlCommand
        modSQL2K.TestConnection(cmd)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "rf3_receipt_get_receipt_detail"
        cmd.Parameters.Add(New SqlParameter("@client", m_Client))
        cmd.Parameters.Add(New SqlParameter("@receipt_no", m_ReceiptNo))
        cmd.Parameters.Add(New SqlParameter("@pallet_no", InPalletNo))

        Try
            ' rdr is a field, replaced on each call and closed at its end.
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            ' Only a failure to run the query is shown to the user. Errors while reading rows are
            ' swallowed below, leaving the lines already added.
            ErrorMsgBox(ExceptionMessage("SQL Exception", ex, cmd), "Receipt Detail")
            Exit Sub
        End Try

        Try
            While rdr.Read()
                Dim oLine As New clsReceiptDetailLine
                With oLine
                    ' Numeric and date columns go through DBInt, DBDouble and DBDate, and text
                    ' columns through ToString. A column missing from the result throws, which
                    ' ends the read loop with the lines added so far.
                    .LineNo = DBInt(rdr("line_no"))
                    .Status = rdr("status").ToString
                    .ItemNo = rdr("item_no").ToString
                    .ItemDescription = rdr("item_description").ToString
                    .UOM = rdr("uom").ToString
                    .Qty = DBDouble(rdr("qty"))
                    .Grade = rdr("grade").ToString
                    .LotNo = rdr("lot_no").ToString
                    .BatchNo = rdr("batch_no").ToString
                    .CustomLotNo = rdr("custom_lot_no").ToString
                    .ItemSize = rdr("item_size").ToString
                    .ItemColor = rdr("item_color").ToString
                    .ItemClass = rdr("item_class").ToString
                    .ExpiryDate = DBDate(rdr("expiry_date"))
                    .MfgDate = DBDate(rdr("mfg_date"))
                    .CatchWeight = DBDouble(rdr("catch_weight"))
                    .ItemHeight = DBDouble(rdr("item_height"))
                    .ItemWidth = DBDouble(rdr("item_width"))
                    .ItemDepth = DBDouble(rdr("item_depth"))
                    .ItemWeight = DBDouble(rdr("item_weight"))
                    .PPQPacking = rdr("ppq_packing").ToString
                    .PPQQty = DBDouble(rdr("ppq_qty"))
                    .CountryOrigin = rdr("country_origin").ToString
                    .Supplier = rdr("supplier").ToString
                    .Owner = rdr("owner").ToString
                    .UDF1 = rdr("udf1").ToString
                    .UDF2 = rdr("udf2").ToString
                    .UDF3 = rdr("udf3").ToString
                    .UDF4 = rdr("udf4").ToString
                    .UDF5 = rdr("udf5").ToString
                    .LineRemark = rdr("line_remark").ToString
                    .PONo = rdr("po_no").ToString
                    .POLineNo = DBInt(rdr("po_line_no"))
                    .ASNLineNo = DBInt(rdr("asn_line_no"))
                    .PalletNo = rdr("pallet_no").ToString
                    ' Each line keeps the receipt it came from, which tells lines apart when the
                    ' query ran without a receipt number and the pallet spans several receipts.
                    .RDReceiptNo = rdr("receipt_no").ToString
                End With
                m_ReceiptDetailList.Add(oLine)
            End While
        Catch ex As Exception
        End Try

        Try
            rdr.Close()
        Catch ex As SqlException
        End Try
    End Sub

    ''' <summary>
    ''' Setting Client does not reload; it takes effect on the next GetReceiptDetailByPalletNo call.
    ''' </summary>
    Public WriteOnly Property Client() As String
        Set(ByVal Value As String)
            m_Client = Value
        End Set
    End Property

    Public ReadOnly Property ReceiptDetailList() As List(Of clsReceiptDetailLine)
        Get
            Return m_ReceiptDetailList
        End Get
    End Property

End Class
