Option Explicit On

Imports System.Data.SqlClient
Imports System.Collections.Generic

''' <summary>
''' The data identifiers (scan prefixes) one client uses to mark what a barcode holds, read by
''' rf3_get_client_data_identifier. Lookup maps each prefix to its data type for
''' ProcessDataIdentifierInput; the DI_* properties give the prefix of each type ("" when the client
''' has none).
''' </summary>
Public Class clsDataIdentifier

    ''' <summary>
    ''' Each data type a prefix can mark in Lookup. Undefined is 0, the enum's default value. Serial
    ''' and carton numbers have prefixes (DI_SerialNo, DI_CartonNo) but no member here, so they
    ''' never appear in Lookup.
    ''' </summary>
    Public Enum DI_TYPES As Integer
        Undefined = 0
        ItemNo = 1
        Qty = 2
        BatchNo = 3
        LotNo = 4
        ExpiryDate = 5
        MfgDate = 6
        PalletNo = 7
        ItemSize = 8
        ItemColor = 9
        ItemClass = 10
    End Enum

    Private cmd As New SqlCommand
    Private rdr As SqlDataReader

    Private m_Client As String = ""
    Private m_ProcessingEnabled As Boolean = False
    ''' <summary>
    ''' Maps prefix to type. It uses the default string comparer, so keys are case-sensitive and a
    ''' scanned prefix must match the stored one's case exactly.
    ''' </summary>
    Private m_Lookup As New Dictionary(Of String, DI_TYPES)

    Private m_DI_ItemNo As String = ""
    Private m_DI_Qty As String = ""
    Private m_DI_BatchNo As String = ""
    Private m_DI_LotNo As String = ""
    Private m_DI_ExpiryDate As String = ""
    Private m_DI_MfgDate As String = ""
    Private m_DI_PalletNo As String = ""
    Private m_DI_ItemSize As String = ""
    Private m_DI_ItemColor As String = ""
    Private m_DI_ItemClass As String = ""
    Private m_DI_SerialNo As String = ""
    Private m_DI_CartonNo As String = ""

    ''' <summary>
    ''' A blank client builds an empty object without querying. InEnabled is the client's
    ''' data identifier switch; ProcessingEnabled is True only when it is on and at least one
    ''' identifier is defined.
    ''' </summary>
    Public Sub New(Optional ByVal InClient As String = "", Optional ByVal InEnabled As Boolean = False)
        m_Client = InClient
        GetDataIdentifiers()
        ' Serial and carton prefixes are checked separately because they are never added to
        ' Lookup. For example, with InEnabled True and a single SERIAL_NO row with a non-blank
        ' prefix, Lookup.Count is 0 but ProcessingEnabled is still True. A blank client, or a
        ' query that yields no non-blank prefix, gives False whatever InEnabled is.
        m_ProcessingEnabled = InEnabled And (m_Lookup.Count > 0 Or m_DI_SerialNo <> "" Or m_DI_CartonNo <> "")
    End Sub

    Private Sub InitCommandText()
        If cmd.CommandText = "" Then
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_get_client_data_identifier"
            cmd.Parameters.Add(New SqlParameter("@client", ""))
        End If
    End Sub

    Private Sub GetDataIdentifiers()
        Dim strType As String = ""
        Dim strPrefix As String = ""

        ' Lookup is cleared first, so a blank client or a failed query leaves it empty. The DI_*
        ' fields are not reset here; in the shown code this runs only from the constructor, where
        ' they still hold their initial blanks.
        m_Lookup.Clear()

        If m_Client = "" Then
            Exit Sub
        End If

        modSQL2K.TestConnection(cmd)
        InitCommandText()
        ' The value is set on every run, after InitCommandText has made sure the parameter exists.
        cmd.Parameters("@client").Value = m_Client

        Try
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            ' One row per data type; rows with a blank prefix are skipped, and a prefix already
            ' in Lookup keeps its first type.
            While rdr.Read()
                ' The type is upper-cased so the match below ignores its case, while the prefix
                ' keeps its case as stored. A type outside the listed ones matches no Case and is
                ' ignored.
                strType = UCase(rdr("di_type").ToString)
                strPrefix = rdr("data_identifier").ToString
                If strPrefix <> "" Then
                    Select Case strType
                        ' Each DI_* field takes the prefix of its row even when Lookup already
                        ' holds that prefix. If the same type appears twice, for example two
                        ' ITEM_NO rows with different prefixes, DI_ItemNo ends with the later
                        ' prefix while Lookup holds both, each mapped to ItemNo.
                        Case "ITEM_NO" : m_DI_ItemNo = strPrefix : AddLookup(strPrefix, DI_TYPES.ItemNo)
                        Case "QTY" : m_DI_Qty = strPrefix : AddLookup(strPrefix, DI_TYPES.Qty)
                        Case "BATCH_NO" : m_DI_BatchNo = strPrefix : AddLookup(strPrefix, DI_TYPES.BatchNo)
                        Case "LOT_NO" : m_DI_LotNo = strPrefix : AddLookup(strPrefix, DI_TYPES.LotNo)
                        Case "EXPIRY_DATE" : m_DI_ExpiryDate = strPrefix : AddLookup(strPrefix, DI_TYPES.ExpiryDate)
                        Case "MFG_DATE" : m_DI_MfgDate = strPrefix : AddLookup(strPrefix, DI_TYPES.MfgDate)
                        Case "PALLET_NO" : m_DI_PalletNo = strPrefix : AddLookup(strPrefix, DI_TYPES.PalletNo)
                        Case "ITEM_SIZE" : m_DI_ItemSize = strPrefix : AddLookup(strPrefix, DI_TYPES.ItemSize)
                        Case "ITEM_COLOR" : m_DI_ItemColor = strPrefix : AddLookup(strPrefix, DI_TYPES.ItemColor)
                        Case "ITEM_CLASS" : m_DI_ItemClass = strPrefix : AddLookup(strPrefix, DI_TYPES.ItemClass)
                        ' Serial and carton prefixes are stored only in their own fields, not in
                        ' Lookup.
                        Case "SERIAL_NO" : m_DI_SerialNo = strPrefix
                        Case "CARTON_NO" : m_DI_CartonNo = strPrefix
                    End Select
                End If
            End While
        Catch ex As Exception
        End Try

        ' An error while reading is swallowed above, so entries from rows read before it stay, and
        ' the reader is closed either way.
        Try
            rdr.Close()
        Catch ex As SqlException
        End Try
    End Sub

    Private Sub AddLookup(ByVal InPrefix As String, ByVal InType As DI_TYPES)
        ' Skips a prefix already present instead of letting Dictionary.Add throw, which would end
        ' the read loop through its Catch.
        If Not m_Lookup.ContainsKey(InPrefix) Then m_Lookup.Add(InPrefix, InType)
    End Sub

    Public ReadOnly Property ProcessingEnabled() As Boolean
        Get
            Return m_ProcessingEnabled
        End Get
    End Property

    ''' <summary>
    ''' Returns the dictionary itself, not a copy, so a caller that changes it changes this object's
    ''' lookup.
    ''' </summary>
    Public ReadOnly Property Lookup() As Dictionary(Of String, DI_TYPES)
        Get
            Return m_Lookup
        End Get
    End Property

    Public ReadOnly Property DI_ItemNo() As String
        Get
            Return m_DI_ItemNo
        End Get
    End Property

    Public ReadOnly Property DI_Qty() As String
        Get
            Return m_DI_Qty
        End Get
    End Property

    Public ReadOnly Property DI_BatchNo() As String
        Get
            Return m_DI_BatchNo
        End Get
    End Property

    Public ReadOnly Property DI_LotNo() As String
        Get
            Return m_DI_LotNo
        End Get
    End Property

    Public ReadOnly Property DI_ExpiryDate() As String
        Get
            Return m_DI_ExpiryDate
        End Get
    End Property

    Public ReadOnly Property DI_MfgDate() As String
        Get
            Return m_DI_MfgDate
        End Get
    End Property

    Public ReadOnly Property DI_PalletNo() As String
        Get
            Return m_DI_PalletNo
        End Get
    End Property

    Public ReadOnly Property DI_ItemSize() As String
        Get
            Return m_DI_ItemSize
        End Get
    End Property

    Public ReadOnly Property DI_ItemColor() As String
        Get
            Return m_DI_ItemColor
        End Get
    End Property

    Public ReadOnly Property DI_ItemClass() As String
        Get
            Return m_DI_ItemClass
        End Get
    End Property

    Public ReadOnly Property DI_SerialNo() As String
        Get
            Return m_DI_SerialNo
        End Get
    End Property

    Public ReadOnly Property DI_CartonNo() As String
        Get
            Return m_DI_CartonNo
        End Get
    End Property

End Class
