Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' One carton's position and contents, read through rf3_query_carton when CartonNo (or Carton, or
''' Item("CARTON")) is set: LOCATION gives the pallet and location, ITEM the carton's item,
''' ITEM_STD its stock lines, SERIAL and SERIAL_ASN the serials in it and expected in it.
''' Set Client and CartonMethod before the carton number.
''' </summary>
Public Class clsCartonInfo

    ''' <summary>
    ''' One command is reused for all five modes and for every reload. InitCommandText builds its
    ''' parameters once, and after that only their values change between runs.
    ''' </summary>
    Private cmd As New SqlCommand
    ''' <summary>
    ''' Holds the reader of the mode in progress and is shared between GetCartonInfo and
    ''' CloseReader. Each mode's reader is closed before the next mode opens a new one.
    ''' </summary>
    Private rdr As SqlDataReader

    Private m_Client As String = ""
    Private m_CartonNo As String = ""
    Private m_CartonMethod As String = ""
    Private m_CartonExists As Boolean = False
    Private m_PalletNo As String = ""
    Private m_Warehouse As String = ""
    Private m_Location As String = ""
    ''' <summary>
    ''' Filled from the rec_num column of the ITEM row through DBLong. It stays 0 when no item row
    ''' was read.
    ''' </summary>
    Private m_RecNum As Long = 0
    Private m_ItemNo As String = ""
    Private m_ItemDescription As String = ""
    Private m_UOM As String = ""
    Private m_Grade As String = ""
    Private m_BatchNo As String = ""
    Private m_LotNo As String = ""
    Private m_CustomLotNo As String = ""
    Private m_ItemSize As String = ""
    Private m_ItemColor As String = ""
    Private m_ItemClass As String = ""
    ''' <summary>
    ''' Holds one clsCartonInfo_ItemQty per ITEM_STD row. The three lists are created once and are
    ''' only cleared on reload, so a list handed out by SerialNoList or SerialNoASNList is emptied
    ''' and refilled in place by the next read.
    ''' </summary>
    Private m_StdItemList As New ArrayList
    Private m_SerialNoList As New ArrayList
    Private m_SerialNoASNList As New ArrayList

    ''' <summary>
    ''' Queries only when both client and carton number are given.
    ''' </summary>
    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InCartonNo As String = "", Optional ByVal InCartonMethod As String = "")
        m_Client = InClient
        m_CartonNo = InCartonNo
        m_CartonMethod = InCartonMethod
        ' Runs even when a key is blank; GetCartonInfo then only clears the fields and returns.
        GetCartonInfo()
    End Sub

    Public Sub Refresh()
        ' Rereads with the current client, carton number and method. This applies a changed Client
        ' or CartonMethod without setting the carton number again.
        GetCartonInfo()
    End Sub

    Private Sub InitCommandText()
        ' An empty CommandText marks a command not yet set up, so the four parameters are added on
        ' the first query only and later calls reuse them by name.
        If cmd.CommandText = "" Then
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_query_carton"
            cmd.Parameters.Add(New SqlParameter("@client", ""))
            cmd.Parameters.Add(New SqlParameter("@carton_no", ""))
            cmd.Parameters.Add(New SqlParameter("@mode", ""))
            cmd.Parameters.Add(New SqlParameter("@carton_method", ""))
        End If
    End Sub

    Private Sub ClearCartonInfo()
        m_CartonExists = False
        m_PalletNo = ""
        m_Warehouse = ""
        m_Location = ""
        m_RecNum = 0
        m_ItemNo = ""
        m_ItemDescription = ""
        m_UOM = ""
        m_Grade = ""
        m_BatchNo = ""
        m_LotNo = ""
        m_CustomLotNo = ""
        m_ItemSize = ""
        m_ItemColor = ""
        m_ItemClass = ""
        m_StdItemList.Clear()
        m_SerialNoList.Clear()
        m_SerialNoASNList.Clear()
    End Sub

    ''' <summary>
    ''' Runs one mode and returns the open reader, or Nothing when the query fails.
    ''' </summary>
    Private Function OpenMode(ByVal InMode As String) As SqlDataReader
        modSQL2K.TestConnection(cmd)
        InitCommandText()
        ' All four values are set on every call, so each mode sends the current client, carton
        ' number and method, and only @mode differs between the five runs of one read.
        cmd.Parameters("@client").Value = m_Client
        cmd.Parameters("@carton_no").Value = m_CartonNo
        cmd.Parameters("@mode").Value = InMode
        cmd.Parameters("@carton_method").Value = m_CartonMethod
        Try
            ' Any exception, whatever its cause, becomes Nothing, which GetCartonInfo takes as a
            ' failed mode and stops reading.
            Return cmd.ExecuteReader
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub CloseReader()
        Try
            ' Only a SqlException raised while closing is swallowed here.
            rdr.Close()
        Catch ex As SqlException
        End Try
    End Sub

    ''' <summary>
    ''' Clears first, so a blank key or a failed query leaves empty fields and CartonExists False.
    ''' The carton exists when LOCATION returns a row with a pallet number.
    ''' </summary>
    Private Sub GetCartonInfo()
        ClearCartonInfo()

        ' CartonMethod may be blank; only client and carton number are needed for a query.
        If m_Client = "" Or m_CartonNo = "" Then
            Exit Sub
        End If

        ' Only the first LOCATION row is used, since the loop exits after one pass. Example: a row
        ' with warehouse W1, location A-01 and an empty pallet_no fills warehouse and location but
        ' leaves CartonExists False.
        rdr = OpenMode("LOCATION")
        ' A mode that cannot run ends the whole read, so every later mode's fields stay empty from
        ' the clear. The later modes still run when LOCATION returns no row or no pallet.
        If rdr Is Nothing Then Exit Sub
        ' A read error, such as a missing column, is swallowed. Fields assigned before the failing
        ' column keep their values, and the next mode still runs.
        Try
            While rdr.Read()
                m_Warehouse = rdr("warehouse").ToString
                m_Location = rdr("location").ToString
                m_PalletNo = rdr("pallet_no").ToString
                m_CartonExists = (m_PalletNo <> "")
                Exit While
            End While
        Catch ex As Exception
        End Try
        ' Closed before the next mode runs on the same command.
        CloseReader()

        ' Again only the first row is read. It gives the carton's own item fields, separate from
        ' the per-line stock that ITEM_STD returns.
        rdr = OpenMode("ITEM")
        If rdr Is Nothing Then Exit Sub
        Try
            While rdr.Read()
                m_ItemNo = rdr("item_no").ToString
                m_ItemDescription = rdr("item_description").ToString
                m_UOM = rdr("uom").ToString
                m_Grade = rdr("grade").ToString
                m_BatchNo = rdr("batch_no").ToString
                m_LotNo = rdr("lot_no").ToString
                m_CustomLotNo = rdr("custom_lot_no").ToString
                m_ItemSize = rdr("item_size").ToString
                m_ItemColor = rdr("item_color").ToString
                m_ItemClass = rdr("item_class").ToString
                m_RecNum = DBLong(rdr("rec_num"))
                Exit While
            End While
        Catch ex As Exception
        End Try
        CloseReader()

        ' Every row is kept, one object per stock line, in the order the query returns them.
        rdr = OpenMode("ITEM_STD")
        If rdr Is Nothing Then Exit Sub
        Try
            While rdr.Read()
                Dim tmpItem As New clsCartonInfo_ItemQty
                With tmpItem
                    .Client = rdr("client").ToString
                    .ItemNo = rdr("item_no").ToString
                    .RecNum = DBLong(rdr("rec_num"))
                    .ItemDescription = rdr("item_description").ToString
                    ' The qty column becomes QtyAvail, and qty_booked is kept separately as
                    ' QtyBooked.
                    .QtyAvail = DBDouble(rdr("qty"))
                    .QtyBooked = DBDouble(rdr("qty_booked"))
                    .UOM = rdr("uom").ToString
                    .Grade = rdr("grade").ToString
                    .LotNo = rdr("lot_no").ToString
                    .BatchNo = rdr("batch_no").ToString
                    .CustomLotNo = rdr("custom_lot_no").ToString
                    .ItemSize = rdr("item_size").ToString
                    .ItemColor = rdr("item_color").ToString
                    .ItemClass = rdr("item_class").ToString
                    .ExpiryDate = DBDate(rdr("expiry_date"))
                    .MfgDate = DBDate(rdr("mfg_date"))
                    ' The carton number is copied from this object, not read from the row.
                    .CartonNo = m_CartonNo
                End With
                m_StdItemList.Add(tmpItem)
            End While
        Catch ex As Exception
        End Try
        CloseReader()

        ' Each serial_no row is appended as a string; duplicates are kept and nothing is sorted.
        rdr = OpenMode("SERIAL")
        If rdr Is Nothing Then Exit Sub
        Try
            While rdr.Read()
                m_SerialNoList.Add(rdr("serial_no").ToString)
            End While
        Catch ex As Exception
        End Try
        CloseReader()

        ' Filled the same way as SERIAL, from the SERIAL_ASN mode.
        rdr = OpenMode("SERIAL_ASN")
        If rdr Is Nothing Then Exit Sub
        Try
            While rdr.Read()
                m_SerialNoASNList.Add(rdr("serial_no").ToString)
            End While
        Catch ex As Exception
        End Try
        CloseReader()
    End Sub

    ''' <summary>
    ''' Setting Client does not reload; set it before the carton number.
    ''' </summary>
    Public Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal Value As String)
            m_Client = Value
        End Set
    End Property

    Public Property CartonMethod() As String
        Get
            Return m_CartonMethod
        End Get
        Set(ByVal Value As String)
            ' Only stored here; the method takes effect on the next read through CartonNo, Carton,
            ' Item or Refresh.
            m_CartonMethod = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the carton number reads the carton at once.
    ''' </summary>
    Public Property CartonNo() As String
        Get
            Return m_CartonNo
        End Get
        Set(ByVal Value As String)
            ' Every assignment rereads, even of the same number, and a blank value clears all
            ' carton fields.
            m_CartonNo = Value
            GetCartonInfo()
        End Set
    End Property

    Public WriteOnly Property Carton() As String
        Set(ByVal Value As String)
            ' Goes through CartonNo, so it reads the carton in exactly the same way.
            CartonNo = Value
        End Set
    End Property

    ''' <summary>
    ''' Named access to the carton's keys: "CARTON" reads or sets the carton number (setting it, or
    ''' "SERIAL" for a carton looked up for its serials, reads the carton), "PALLET", "WAREHOUSE" and
    ''' "LOCATION" read where it is.
    ''' </summary>
    Default Public Property Item(ByVal InKey As String) As String
        Get
            ' UCase makes the key case-insensitive, so "pallet" reads the pallet number, and any
            ' other key gives "".
            Select Case UCase(InKey)
                Case "CARTON" : Return m_CartonNo
                Case "PALLET" : Return m_PalletNo
                Case "WAREHOUSE" : Return m_Warehouse
                Case "LOCATION" : Return m_Location
            End Select
            Return ""
        End Get
        Set(ByVal Value As String)
            ' Any other key is ignored without error.
            If UCase(InKey) = "CARTON" Or UCase(InKey) = "SERIAL" Then CartonNo = Value
        End Set
    End Property

    ''' <summary>
    ''' Also False when the carton's LOCATION row has an empty pallet number.
    ''' </summary>
    Public ReadOnly Property CartonExists() As Boolean
        Get
            Return m_CartonExists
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

    Public ReadOnly Property RecNum() As Long
        Get
            Return m_RecNum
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

    Public ReadOnly Property CustomLotNo() As String
        Get
            Return m_CustomLotNo
        End Get
    End Property

    Public ReadOnly Property ItemSize() As String
        Get
            Return m_ItemSize
        End Get
    End Property

    Public ReadOnly Property ItemColor() As String
        Get
            Return m_ItemColor
        End Get
    End Property

    Public ReadOnly Property ItemClass() As String
        Get
            Return m_ItemClass
        End Get
    End Property

    Public ReadOnly Property StdItemListCount() As Integer
        Get
            Return m_StdItemList.Count
        End Get
    End Property

    ''' <summary>
    ''' i runs from 0 to StdItemListCount - 1.
    ''' </summary>
    Public ReadOnly Property StdItemList(ByVal i As Integer) As clsCartonInfo_ItemQty
        Get
            ' An index outside that range makes the ArrayList throw ArgumentOutOfRangeException.
            Return CType(m_StdItemList(i), clsCartonInfo_ItemQty)
        End Get
    End Property

    ''' <summary>
    ''' Returns the live list, not a copy. A caller's changes alter this object's list, and the next
    ''' read clears it.
    ''' </summary>
    Public ReadOnly Property SerialNoList() As ArrayList
        Get
            Return m_SerialNoList
        End Get
    End Property

    Public ReadOnly Property SerialNoASNList() As ArrayList
        Get
            Return m_SerialNoASNList
        End Get
    End Property

End Class
