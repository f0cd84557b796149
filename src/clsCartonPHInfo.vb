' Loads one carton's item details for a client from the stored procedure rf3_query_carton in
' CARTON_PH mode and exposes them as read/write properties. The constructor, Refresh and the
' CartonNo setter all reload through GetCartonInfo, which blanks the fields first, so a skipped,
' failed or empty lookup leaves empty strings and a zero quantity. One SqlCommand is kept per
' instance: its parameters are created on first use, and later calls only change their values.
' Setting Client alone does not reload.
Imports System.Data.SqlClient

Public Class clsCartonPHInfo
    ''' <summary>
    ''' Shared by every reload of this instance; InitCommandText gives it its parameters the first
    ''' time a lookup runs.
    ''' </summary>
    Dim cmd As New SqlCommand
    Dim rdr As SqlDataReader

    Private m_Client As String
    Private m_CartonNo As String
    Private m_ItemNo As String
    Private m_ItemDescription As String
    Private m_Qty As Double
    Private m_UOM As String
    Private m_BatchNo As String
    Private m_LotNo As String
    Private m_ItemSize As String
    Private m_ItemColor As String
    Private m_ItemClass As String
    Private m_PalletNo As String
    Private m_Grade As String
    Private m_Warehouse As String
    Private m_Location As String
    Private m_ProcessingMode As Integer

    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InCartonNo As String = "")

        m_Client = InClient
        m_CartonNo = InCartonNo
        ' When either argument is empty no lookup runs and ClearCartonInfo is not called, so the
        ' string fields stay Nothing rather than empty strings.
        If m_Client <> "" And m_CartonNo <> "" Then
            GetCartonInfo()
        End If
    End Sub

    Public Sub Refresh()

        Call GetCartonInfo()

    End Sub

    Private Sub InitCommandText()

        ' An empty CommandText marks a command not yet set up, so the three parameters are added
        ' once; adding them on every call would repeat the parameter names.
        If cmd.CommandText = "" Then
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_query_carton"
            cmd.Parameters.Add(New SqlClient.SqlParameter("@client", ""))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@carton_no", ""))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@mode", ""))
        End If
    End Sub

    Private Sub GetCartonInfo()

        ' Blanking comes before the guard so values from an earlier carton never survive a skipped
        ' or failed lookup.
        ClearCartonInfo()
        If m_Client = "" Or m_CartonNo = "" Then
            Exit Sub
        End If
        modSQL2K.TestConnection(cmd)
        InitCommandText()

        cmd.Parameters("@client").Value = m_Client
        cmd.Parameters("@carton_no").Value = m_CartonNo
        cmd.Parameters("@mode").Value = "CARTON_PH"
        Try
            ' If execution throws, the method returns with the fields already blanked and leaves
            ' no reader open.
            rdr = cmd.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try
        ' An error while reading a row, such as a missing column, stops copying at that column, so
        ' fields before it hold row values and the rest stay blank.
        Try
            Do While rdr.Read
                m_ItemNo = rdr("item_no").ToString()
                m_ItemDescription = rdr("item_description").ToString()
                m_UOM = rdr("uom").ToString()
                ' The quantity goes through DBDouble instead of ToString so the Double field gets
                ' a numeric value.
                m_Qty = DBDouble(rdr("qty"))
                m_BatchNo = rdr("batch_no").ToString()
                m_LotNo = rdr("lot_no").ToString()
                m_ItemSize = rdr("item_size").ToString()
                m_ItemColor = rdr("item_color").ToString()
                m_ItemClass = rdr("item_class").ToString()
                m_PalletNo = rdr("pallet_no").ToString()
                m_Grade = rdr("grade").ToString()
                m_Warehouse = rdr("warehouse").ToString()
                m_Location = rdr("location").ToString()
                ' Only the first row is used; any further rows the procedure returns are ignored.
                Exit Do
            Loop
        Catch ex As Exception
        End Try
        ' Only a SqlException from Close is swallowed; any other exception propagates to the
        ' caller.
        Try
            rdr.Close()
        Catch ex As SqlClient.SqlException
        End Try

    End Sub

    Private Sub ClearCartonInfo()

        m_ItemNo = ""
        m_ItemDescription = ""
        m_LotNo = ""
        m_BatchNo = ""
        m_ItemSize = ""
        m_ItemColor = ""
        m_ItemClass = ""
        m_UOM = ""
        m_Qty = 0
        m_PalletNo = ""
        m_Warehouse = ""
        m_Location = ""
        m_Grade = ""
    End Sub

    ''' <summary>
    ''' Changing Client does not reload, so set Client before CartonNo, whose setter reloads with
    ''' the current client.
    ''' </summary>
    Public Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal Value As String)
            m_Client = Value
        End Set
    End Property

    Public Property CartonNo() As String
        Get
            Return m_CartonNo
        End Get
        Set(ByVal Value As String)
            m_CartonNo = Value
            ' Every assignment reloads, even with the same value, and an empty value simply blanks
            ' the fields.
            GetCartonInfo()
        End Set
    End Property

    ''' <summary>
    ''' This and the remaining setters change only the cached value; nothing is written to the
    ''' database and the next reload overwrites it.
    ''' </summary>
    Public Property ItemNo() As String
        Get
            Return m_ItemNo
        End Get
        Set(ByVal Value As String)
            m_ItemNo = Value
        End Set
    End Property

    Public Property ItemDescription() As String
        Get
            Return m_ItemDescription
        End Get
        Set(ByVal Value As String)
            m_ItemDescription = Value
        End Set
    End Property

    Public Property UOM() As String
        Get
            Return m_UOM
        End Get
        Set(ByVal Value As String)
            m_UOM = Value
        End Set
    End Property

    Public Property BatchNo() As String
        Get
            Return m_BatchNo
        End Get
        Set(ByVal Value As String)
            m_BatchNo = Value
        End Set
    End Property

    Public Property LotNo() As String
        Get
            Return m_LotNo
        End Get
        Set(ByVal Value As String)
            m_LotNo = Value
        End Set
    End Property

    Public Property Qty() As Double
        Get
            Return m_Qty
        End Get
        Set(ByVal Value As Double)
            m_Qty = Value
        End Set
    End Property

    Public Property PalletNo() As String
        Get
            Return m_PalletNo
        End Get
        Set(ByVal Value As String)
            m_PalletNo = Value
        End Set
    End Property

    Public Property Warehouse() As String
        Get
            Return m_Warehouse
        End Get
        Set(ByVal Value As String)
            m_Warehouse = Value
        End Set
    End Property

    Public Property Location() As String
        Get
            Return m_Location
        End Get
        Set(ByVal Value As String)
            m_Location = Value
        End Set
    End Property

    Public Property Grade() As String
        Get
            Return m_Grade
        End Get
        Set(ByVal Value As String)
            m_Grade = Value
        End Set
    End Property

    Public Property ItemSize() As String
        Get
            Return m_ItemSize
        End Get
        Set(ByVal Value As String)
            m_ItemSize = Value
        End Set
    End Property

    Public Property ItemColor() As String
        Get
            Return m_ItemColor
        End Get
        Set(ByVal Value As String)
            m_ItemColor = Value
        End Set
    End Property

    Public Property ItemClass() As String
        Get
            Return m_ItemClass
        End Get
        Set(ByVal Value As String)
            m_ItemClass = Value
        End Set
    End Property

End Class
