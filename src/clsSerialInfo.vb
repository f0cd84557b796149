' Looks up one serial number for a client through the rf3_query_serial stored procedure and keeps
' the first returned row in private fields that the properties expose. A lookup runs from the
' constructor when both client and serial number are given, on every assignment to SerialNo, and
' on Refresh. Each lookup first blanks the looked-up fields, so a failed or empty query leaves
' blanks, zeros and 1/1/1900 dates. One SqlCommand is kept per instance: its parameters are built
' once and then refilled for each lookup. Client and ItemNo only store their values, so they must
' be set before SerialNo for the next lookup to use them.
Option Explicit On 

Imports System.Data.SqlClient
Imports System.Data
Imports WMS_RF3_ControlLibrary.Classes
Imports WMS_RF3_ClassLibrary.General
Imports WMS_RF3_ClassLibrary.Tables.CreateTable
Imports WMS_RF3_ClassLibrary.Generic


Public Class clsSerialInfo

    ''' <summary>
    ''' Reused for every lookup of this instance. InitCommandText adds its parameters only on the
    ''' first lookup, and each later lookup only overwrites their values.
    ''' </summary>
    Private cmd As New SqlCommand
    ''' <summary>
    ''' Holds the reader from the latest successful ExecuteReader, which GetSerialInfo closes before
    ''' it returns.
    ''' </summary>
    Private rdr As SqlDataReader

    ''' <summary>
    ''' True only when the row read had a non-empty amh_status. It stays False when no row came back
    ''' or reading failed.
    ''' </summary>
    Private m_SerialExists As Boolean = False
    Private m_Client As String
    Private m_SerialNo As String
    ''' <summary>
    ''' The item number in effect: the caller's value, or the item_no of the row read when the
    ''' caller left it blank.
    ''' </summary>
    Private m_ItemNo As String
    Private m_ItemDescription As String
    Private m_ItemStatus As String
    Private m_ItemSize As String
    Private m_ItemColor As String
    Private m_ItemClass As String
    Private m_UOM As String
    Private m_Grade As String
    Private m_BatchNo As String
    Private m_LotNo As String
    Private m_RecNum As Long

    Private m_Warehouse As String
    Private m_Location As String
    Private m_PalletNo As String
    Private m_CartonNo As String

    Private m_Status As String
    ''' <summary>
    ''' ClearSerialInfo sets this to 1/1/1900 when a lookup finds nothing. It stays at the Date
    ''' default while no lookup has run.
    ''' </summary>
    Private m_ReceiptDate As Date
    Private m_PickedDate As Date
    Private m_AMHStatus As String

    Private m_ReceiptNo As String
    Private m_ReceiptLineNo As Integer

    Private m_SONo As String
    Private m_PickWONo As String

    Private m_WarrantyNo As String

    Private m_PalletNoReceipt As String
    Private m_CartonNoReceipt As String
    Private m_PalletNoDespatch As String
    Private m_CartonNoDespatch As String

    ''' <summary>
    ''' Read from the occurrences column of the row, and 0 when no row was read.
    ''' </summary>
    Private m_Occurrences As Integer

    Private m_PalletNoInput As String
    Private m_ItemNoInput As String

    ''' <summary>
    ''' All parameters are optional, so an instance can be built empty and filled through the
    ''' properties. InItemNo goes into both item number fields so the first lookup sends it.
    ''' </summary>
    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InSerialNo As String = "", Optional ByVal InItemNo As String = "", Optional ByVal InPalletNoInput As String = "")

        m_Client = InClient
        m_SerialNo = InSerialNo
        m_ItemNo = InItemNo
        m_ItemNoInput = InItemNo
        m_PalletNoInput = InPalletNoInput

        ' Both values must be non-empty to query. Otherwise no lookup runs and ClearSerialInfo is
        ' not called, so string fields stay Nothing and dates stay at the Date default until
        ' SerialNo is set or Refresh is called.
        If m_Client <> "" And m_SerialNo <> "" Then
            GetSerialInfo()
        End If

    End Sub

    ''' <summary>
    ''' Re-queries with the current Client and SerialNo and the ItemNo last given (not one a lookup
    ''' filled in). Any values assigned through the other property setters are replaced.
    ''' </summary>
    Public Sub Refresh()
        GetSerialInfo()
    End Sub

    Private Sub InitCommandText()

        ' CommandText is empty only on a command that was never set up, so the three parameters
        ' are added once per instance. Their empty values are overwritten before every execute.
        If cmd.CommandText = "" Then
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_query_serial"
            cmd.Parameters.Add(New SqlParameter("@client", ""))
            cmd.Parameters.Add(New SqlParameter("@serial_no", ""))
            cmd.Parameters.Add(New SqlParameter("@item_no", ""))
        End If

    End Sub

    ''' <summary>
    ''' Runs one lookup. It clears the looked-up fields and restores the caller's item number. When
    ''' both client and serial number are set, it executes the procedure and copies the first row
    ''' into the fields.
    ''' </summary>
    Private Sub GetSerialInfo()

        'Reset all local variables
        ClearSerialInfo()
        ' An item number filled by an earlier lookup is not carried into this one.
        m_ItemNo = m_ItemNoInput

        'Return blank variables if supplied client code or serial number is blank
        If m_Client = "" Or m_SerialNo = "" Then
            'If client code or serial number are not supplied, then don't perform warehouse level queries
        Else

            modSQL2K.TestConnection(cmd)

            InitCommandText()

            'Query the serial and return the stored variables
            cmd.Parameters("@client").Value = m_Client
            cmd.Parameters("@serial_no").Value = m_SerialNo
            ' At this point this is the caller's item number, or an empty string when none was
            ' given.
            cmd.Parameters("@item_no").Value = m_ItemNo

            Try
                ' If the query cannot run, the lookup ends here with all looked-up fields already
                ' cleared and SerialExists False.
                rdr = cmd.ExecuteReader
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                ' Only the first row is used, because the Exit While at the end leaves the loop
                ' after one pass. When no rows come back, the cleared values stay in place.
                While rdr.Read()
                    ' A given item number is kept as is, and the row's item_no is taken only when
                    ' the caller left it blank. Example: input "" and row item_no "X1" give ItemNo
                    ' "X1", and the next lookup again sends "".
                    If m_ItemNo = "" Then
                        m_ItemNo = rdr("item_no").ToString
                    End If
                    m_ItemDescription = rdr("item_description").ToString
                    m_ItemStatus = rdr("item_status").ToString
                    m_UOM = rdr("uom").ToString
                    m_Grade = rdr("grade").ToString
                    m_BatchNo = rdr("batch_no").ToString
                    m_LotNo = rdr("lot_no").ToString
                    m_RecNum = DBLong(rdr("rec_num"))

                    m_Warehouse = rdr("warehouse").ToString
                    m_Location = rdr("location").ToString
                    m_PalletNo = rdr("pallet_no").ToString
                    m_CartonNo = rdr("carton_no").ToString

                    m_Status = rdr("status").ToString
                    m_ReceiptDate = DBDate(rdr("receipt_date"))
                    m_PickedDate = DBDate(rdr("picked_date"))
                    m_AMHStatus = rdr("amh_status").ToString

                    m_PalletNoReceipt = rdr("pallet_no_receipt").ToString
                    m_CartonNoReceipt = rdr("carton_no_receipt").ToString
                    m_PalletNoDespatch = rdr("pallet_no_despatch").ToString
                    m_CartonNoDespatch = rdr("carton_no_despatch").ToString

                    m_ReceiptNo = rdr("receipt_no").ToString
                    ' receipt_line_no and occurrences go through a null conversion, so a null
                    ' in either reads as 0. Any other read error clears every looked-up field.
                    m_ReceiptLineNo = CInt(DBLong(rdr("receipt_line_no")))

                    m_SONo = rdr("so_no").ToString

                    m_WarrantyNo = rdr("warranty_no").ToString
                    m_PickWONo = rdr("pick_wo_no").ToString
                    m_ItemSize = rdr("item_size").ToString
                    m_ItemColor = rdr("item_color").ToString
                    m_ItemClass = rdr("item_class").ToString
                    ' SerialExists follows amh_status rather than the mere presence of a row, so a
                    ' row with a blank amh_status still reads as not existing.
                    If m_AMHStatus = "" Then
                        m_SerialExists = False
                    Else
                        m_SerialExists = True
                    End If
                    m_Occurrences = CInt(DBLong(rdr("occurrences")))

                    Exit While
                End While
            Catch ex As Exception
                ' ClearSerialInfo does not touch m_ItemNo, so an item number already taken from
                ' the row before the error is kept.
                ClearSerialInfo()
            End Try

            Try
                ' Only a SqlException from Close is caught here; any other exception from Close
                ' reaches the caller.
                rdr.Close()
            Catch ex As SqlException
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Resets every looked-up field to an empty string, 0, False or 1/1/1900. Client, SerialNo,
    ''' ItemNo and the two input fields are left alone, so GetSerialInfo can call this first and
    ''' still use them.
    ''' </summary>
    Private Sub ClearSerialInfo()

        m_ItemDescription = ""
        m_ItemStatus = ""
        m_LotNo = ""
        m_BatchNo = ""
        m_Grade = ""

        m_PalletNo = ""
        m_CartonNo = ""

        m_PalletNoReceipt = ""
        m_CartonNoReceipt = ""
        m_PalletNoDespatch = ""
        m_CartonNoDespatch = ""

        m_Warehouse = ""
        m_Location = ""

        ' After a lookup, 1/1/1900 is the value for no date. An instance that never queried holds
        ' the Date default instead.
        m_PickedDate = #1/1/1900#
        m_ReceiptDate = #1/1/1900#
        m_RecNum = 0

        m_Status = ""
        m_UOM = ""
        m_AMHStatus = ""
        m_SerialExists = False

        m_ReceiptNo = ""
        m_ReceiptLineNo = 0

        m_SONo = ""
        m_PickWONo = ""

        m_WarrantyNo = ""

        m_ItemSize = ""
        m_ItemClass = ""
        m_ItemColor = ""

        m_Occurrences = 0

    End Sub

    Public Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal Value As String)
            ' Only stores the value and runs no lookup, so set Client before SerialNo, whose
            ' setter starts the lookup.
            m_Client = Value
        End Set
    End Property

    Public Property SerialNo() As String
        Get
            Return m_SerialNo
        End Get
        Set(ByVal Value As String)
            m_SerialNo = Value
            ' Every assignment re-queries, even with the same value. Assigning an empty string
            ' clears the looked-up fields without touching the database.
            GetSerialInfo()
        End Set
    End Property

    Public Property ItemNo() As String
        Get
            Return m_ItemNo
        End Get
        Set(ByVal Value As String)
            ' Updates both the visible item number and the one sent on lookups, but does not
            ' query. The new value is used on the next SerialNo assignment or Refresh.
            m_ItemNo = Value
            m_ItemNoInput = Value
        End Set
    End Property

    Public Property PalletNoInput() As String
        Get
            Return m_PalletNoInput
        End Get
        Set(ByVal Value As String)
            m_PalletNoInput = Value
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

    Public Property ItemStatus() As String
        Get
            Return m_ItemStatus
        End Get
        Set(ByVal Value As String)
            m_ItemStatus = Value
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

    Public Property ItemClass() As String
        Get
            Return m_ItemClass
        End Get
        Set(ByVal Value As String)
            m_ItemClass = Value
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

    Public Property UOM() As String
        Get
            Return m_UOM
        End Get
        Set(ByVal Value As String)
            m_UOM = Value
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

    Public Property RecNum() As Long
        Get
            Return m_RecNum
        End Get
        Set(ByVal Value As Long)
            m_RecNum = Value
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

    Public Property PalletNo() As String
        Get
            Return m_PalletNo
        End Get
        Set(ByVal Value As String)
            m_PalletNo = Value
        End Set
    End Property

    Public Property PalletNoReceipt() As String
        Get
            Return m_PalletNoReceipt
        End Get
        Set(ByVal Value As String)
            m_PalletNoReceipt = Value
        End Set
    End Property

    Public Property PalletNoDespatch() As String
        Get
            Return m_PalletNoDespatch
        End Get
        Set(ByVal Value As String)
            m_PalletNoDespatch = Value
        End Set
    End Property

    Public Property CartonNo() As String
        Get
            Return m_CartonNo
        End Get
        Set(ByVal Value As String)
            m_CartonNo = Value
        End Set
    End Property

    Public Property CartonNoReceipt() As String
        Get
            Return m_CartonNoReceipt
        End Get
        Set(ByVal Value As String)
            m_CartonNoReceipt = Value
        End Set
    End Property

    Public Property CartonNoDespatch() As String
        Get
            Return m_CartonNoDespatch
        End Get
        Set(ByVal Value As String)
            m_CartonNoDespatch = Value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return m_Status
        End Get
        Set(ByVal Value As String)
            m_Status = Value
        End Set
    End Property

    Public Enum SerialStatusEnum
        Undefined
        BeforeCheckIn
        CheckingIn
        BeforePutaway
        AfterPutaway
        Picked
        Despatched
        Stocktake
    End Enum

    ''' <summary>
    ''' Maps the exact status text from the last lookup to the enum. Example: "CHECKED IN - BEFORE
    ''' PUTAWAY" gives BeforePutaway, while a blank status after a failed lookup, or any text not
    ''' listed, gives Undefined.
    ''' </summary>
    Public ReadOnly Property SerialStatus() As SerialStatusEnum
        Get
            Select Case m_Status
                Case "BEFORE CHECK IN"
                    Return SerialStatusEnum.BeforeCheckIn
                Case "CHECK IN - IN PROGRESS"
                    Return SerialStatusEnum.CheckingIn
                Case "CHECKED IN - BEFORE PUTAWAY"
                    Return SerialStatusEnum.BeforePutaway
                Case "AFTER PUTAWAY"
                    Return SerialStatusEnum.AfterPutaway
                Case "PICKED"
                    Return SerialStatusEnum.Picked
                Case "DESPATCHED"
                    Return SerialStatusEnum.Despatched
                Case "STOCKTAKE"
                    Return SerialStatusEnum.Stocktake
                Case Else
                    Return SerialStatusEnum.Undefined
            End Select
        End Get
    End Property

    Public Property ReceiptDate() As Date
        Get
            Return m_ReceiptDate
        End Get
        Set(ByVal Value As Date)
            m_ReceiptDate = Value
        End Set
    End Property

    Public Property PickedDate() As Date
        Get
            Return m_PickedDate
        End Get
        Set(ByVal Value As Date)
            m_PickedDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Where the serial is recorded: "A" expected on an ASN, "M" in the warehouse, "H" in history
    ''' (picked). DALTETRO_Status is another name for it.
    ''' </summary>
    Public ReadOnly Property AMH_Status() As String
        Get
            Return m_AMHStatus
        End Get
    End Property

    Public ReadOnly Property DALTETRO_Status() As String
        Get
            Return m_AMHStatus
        End Get
    End Property

    ''' <summary>
    ''' Only the lookup sets this, from amh_status.
    ''' </summary>
    Public ReadOnly Property SerialExists() As Boolean
        Get
            Return m_SerialExists
        End Get
    End Property

    Public Property ReceiptNo() As String
        Get
            Return m_ReceiptNo
        End Get
        Set(ByVal Value As String)
            m_ReceiptNo = Value
        End Set
    End Property

    Public Property ReceiptLineNo() As Integer
        Get
            Return m_ReceiptLineNo
        End Get
        Set(ByVal Value As Integer)
            m_ReceiptLineNo = Value
        End Set
    End Property

    Public Property SONo() As String
        Get
            Return m_SONo
        End Get
        Set(ByVal Value As String)
            m_SONo = Value
        End Set
    End Property

    Public Property PickWONo() As String
        Get
            Return m_PickWONo
        End Get
        Set(ByVal Value As String)
            m_PickWONo = Value
        End Set
    End Property

    Public Property WarrantyNo() As String
        Get
            Return m_WarrantyNo
        End Get
        Set(ByVal Value As String)
            m_WarrantyNo = Value
        End Set
    End Property

    Public ReadOnly Property Occurrences() As Integer
        Get
            Return m_Occurrences
        End Get
    End Property

End Class
