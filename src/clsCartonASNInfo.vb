Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' One carton of a receipt ASN, read through rf3_query_carton in CARTON_ASN mode when CartonNo is
''' set: the expected item and qty, the stock record it was checked in to (RecNum 0 when not yet
''' checked in), that record's current qty and where the carton is.
''' </summary>
Public Class clsCartonASNInfo

    ''' <summary>
    ''' The one command is kept for the life of the object and reused by every reload, so its
    ''' parameters are built once and only their values change between queries.
    ''' </summary>
    Private cmd As New SqlCommand
    Private rdr As SqlDataReader

    Private m_Client As String = ""
    Private m_CartonNo As String = ""
    Private m_Qty As Double = 0
    Private m_RecNum As Long = 0
    Private m_QtyRecNum As Double = 0
    Private m_ItemNo As String = ""
    Private m_ItemDescription As String = ""
    Private m_UOM As String = ""
    Private m_Grade As String = ""
    Private m_BatchNo As String = ""
    Private m_LotNo As String = ""
    Private m_PalletNo As String = ""
    Private m_Warehouse As String = ""
    Private m_Location As String = ""

    ''' <summary>
    ''' Queries only when both client and carton number are given.
    ''' </summary>
    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InCartonNo As String = "")
        m_Client = InClient
        m_CartonNo = InCartonNo
        GetCartonASNInfo()
    End Sub

    ''' <summary>
    ''' This runs on each query but acts only on the first, when CommandText is still empty. Later
    ''' calls leave the three parameters in place, so the collection never gets a second copy of
    ''' them. The mode stays CARTON_ASN for every query.
    ''' </summary>
    Private Sub InitCommandText()
        If cmd.CommandText = "" Then
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_query_carton"
            cmd.Parameters.Add(New SqlParameter("@client", ""))
            cmd.Parameters.Add(New SqlParameter("@carton_no", ""))
            cmd.Parameters.Add(New SqlParameter("@mode", "CARTON_ASN"))
        End If
    End Sub

    ''' <summary>
    ''' The client and carton number are not reset, so a reload always queries the same keys that
    ''' the caller last set.
    ''' </summary>
    Private Sub ClearCartonASNInfo()
        m_Qty = 0
        m_RecNum = 0
        m_QtyRecNum = 0
        m_ItemNo = ""
        m_ItemDescription = ""
        m_UOM = ""
        m_Grade = ""
        m_BatchNo = ""
        m_LotNo = ""
        m_PalletNo = ""
        m_Warehouse = ""
        m_Location = ""
    End Sub

    ''' <summary>
    ''' Clears first; an unknown carton leaves ItemNo empty, which the callers take as not found.
    ''' </summary>
    Private Sub GetCartonASNInfo()
        ClearCartonASNInfo()

        ' With either key blank, no query runs and all fields stay cleared. For example, New("",
        ' "C1") ends here with ItemNo "".
        If m_Client = "" Or m_CartonNo = "" Then
            Exit Sub
        End If

        ' This is called before InitCommandText and before the values are set, on every query.
        modSQL2K.TestConnection(cmd)
        InitCommandText()
        cmd.Parameters("@client").Value = m_Client
        cmd.Parameters("@carton_no").Value = m_CartonNo

        ' When the command fails, the fields keep the values that ClearCartonASNInfo gave them, so
        ' a failed query looks the same as an unknown carton. The reader is not closed here
        ' because none was opened.
        Try
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        ' An error while reading a row is swallowed after the fields before it are filled. For
        ' example, if "uom" cannot be read, ItemNo and ItemDescription hold the row's values and
        ' every later field keeps its cleared value.
        Try
            ' Only the first row is used.
            While rdr.Read()
                m_ItemNo = rdr("item_no").ToString
                m_ItemDescription = rdr("item_description").ToString
                m_UOM = rdr("uom").ToString
                m_Grade = rdr("grade").ToString
                m_BatchNo = rdr("batch_no").ToString
                m_LotNo = rdr("lot_no").ToString
                m_PalletNo = rdr("pallet_no").ToString
                m_Warehouse = rdr("warehouse").ToString
                m_Location = rdr("location").ToString
                m_Qty = DBDouble(rdr("qty"))
                m_RecNum = DBLong(rdr("rec_num"))
                m_QtyRecNum = DBDouble(rdr("qty_rec_num"))
                Exit While
            End While
        Catch ex As Exception
        End Try

        ' The close sits in its own Try so that it also runs after a read error. A reader left
        ' open on the shared connection would stand in the way of the next command run on it.
        Try
            rdr.Close()
        Catch ex As SqlException
        End Try
    End Sub

    ''' <summary>
    ''' Setting Client does not reload; set it before CartonNo.
    ''' </summary>
    Public WriteOnly Property Client() As String
        Set(ByVal Value As String)
            m_Client = Value
        End Set
    End Property

    Public Property CartonNo() As String
        Get
            Return m_CartonNo
        End Get
        Set(ByVal Value As String)
            ' Each assignment queries again, even with an unchanged value. Assigning "" clears
            ' every field without a query.
            m_CartonNo = Value
            GetCartonASNInfo()
        End Set
    End Property

    Public ReadOnly Property Qty() As Double
        Get
            Return m_Qty
        End Get
    End Property

    Public ReadOnly Property RecNum() As Long
        Get
            Return m_RecNum
        End Get
    End Property

    Public ReadOnly Property QtyRecNum() As Double
        Get
            Return m_QtyRecNum
        End Get
    End Property

    Public ReadOnly Property ItemNo() As String
        Get
            Return m_ItemNo
        End Get
    End Property

    Public ReadOnly Property ItemDescription() As String
        Get
            Return m_ItemDescription
        End Get
    End Property

    Public ReadOnly Property UOM() As String
        Get
            Return m_UOM
        End Get
    End Property

    Public ReadOnly Property Grade() As String
        Get
            Return m_Grade
        End Get
    End Property

    Public ReadOnly Property BatchNo() As String
        Get
            Return m_BatchNo
        End Get
    End Property

    Public ReadOnly Property LotNo() As String
        Get
            Return m_LotNo
        End Get
    End Property

    Public ReadOnly Property PalletNo() As String
        Get
            Return m_PalletNo
        End Get
    End Property

    Public ReadOnly Property Warehouse() As String
        Get
            Return m_Warehouse
        End Get
    End Property

    Public ReadOnly Property Location() As String
        Get
            Return m_Location
        End Get
    End Property

End Class
