Option Explicit On

Imports System.Data.SqlClient
Imports System.Collections.Generic

''' <summary>
''' One client's master settings, read by rf3_get_client_info when Client is set, with the client's
''' grades (rf3_get_client_grades) and data identifiers (clsDataIdentifier). The "...Flag" settings
''' hold "Y"/"N" (the check digit flags also "T"), as the forms compare them.
''' </summary>
Public Class clsClientInfo

    ''' <summary>
    ''' Runs rf3_get_client_info, while cmdGrade runs rf3_get_client_grades. Both are kept for the
    ''' object's life and reused on each reload, and rdr holds whichever reader is open.
    ''' </summary>
    Private cmd As New SqlCommand
    Private cmdGrade As New SqlCommand
    Private rdr As SqlDataReader

    Private m_Client As String = ""
    Private m_ClientExists As Boolean = False
    Private m_ClientName As String = ""
    Private m_Status As String = ""
    ''' <summary>
    ''' Set only from an exact "Y" in di_enabled_flag, and passed into clsDataIdentifier on each
    ''' load.
    ''' </summary>
    Private m_DIEnabledFlag As Boolean = False
    Private m_DebugEnabledFlag As Boolean = False
    Private m_ReceiptASNExcessQtyPercent As Double = 0
    Private m_PickingAttrPagesAck As String = ""
    ''' <summary>
    ''' Replaced by a new clsDataIdentifier on every load, including blank and failed ones. A
    ''' reference a caller kept earlier therefore still holds the previous client's identifiers.
    ''' </summary>
    Private m_DataIdentifier As New clsDataIdentifier
    ''' <summary>
    ''' Keyed by grade code. Unlike m_DataIdentifier, this dictionary is the same instance for the
    ''' object's life, cleared and refilled on each load.
    ''' </summary>
    Private m_GradeList As New Dictionary(Of String, clsGrade)
    Private m_CustomisationCode As String = ""
    Private m_CartonMethod As String = ""
    Private m_DefaultTrxMethod As String = ""
    ''' <summary>
    ''' Raw text from the row; none of the string settings is checked or converted here.
    ''' </summary>
    Private m_SerialCheckdigitFlag As String = ""
    Private m_SerialCheckdigitType As String = ""
    Private m_ProductCheckdigitFlag As String = ""
    Private m_BackOrderFlag As String = ""
    Private m_ReferenceFlag As String = ""
    Private m_PickByWOAllowBlankLocationFlag As String = ""
    Private m_PickingAllowOverPickFlag As String = ""
    Private m_PickingCreateSONumFlag As String = ""
    Private m_PickingDisplayPickedOKMsgFlag As String = ""
    Private m_PickingDisplaySKUQtyReachedMsgFlag As String = ""
    Private m_PickingRequirePickedPalletNoFlag As String = ""
    Private m_PickingPickByOrderOption As String = ""
    Private m_ReceiptAllowBlindReceiptFlag As String = ""
    Private m_ReceiptAllowExcessReceiptFlag As String = ""
    Private m_ReceiptAllowUnlistedItemFlag As String = ""
    Private m_ReceiptAutoCloseASNFlag As String = ""
    Private m_ReceiptCallPutawayAfterCheckinFlag As String = ""
    Private m_ReceiptPalletAllowMixItemFlag As String = ""
    Private m_ReceiptPalletFindLocationAtStartFlag As String = ""
    Private m_ReceiptUseLastUOMFlag As String = ""
    Private m_ReturnsPalletAllowMixItemFlag As String = ""
    Private m_StkcountRecountConfirmationFlag As String = ""
    Private m_StkcountStocktakeFlag As String = ""

    ''' <summary>
    ''' A blank client, the default, builds an empty object without querying.
    ''' </summary>
    Public Sub New(Optional ByVal InClient As String = "")
        m_Client = InClient
        ' With a blank client this only clears the settings and installs an empty
        ' clsDataIdentifier.
        GetClientInfo()
    End Sub

    Private Sub InitCommandText()
        ' Each command is set up on its first use only, so its single @client parameter is added
        ' once. cmdGrade is prepared here as well, which is why the grade query needs no set-up
        ' call of its own.
        If cmd.CommandText = "" Then
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rf3_get_client_info"
            cmd.Parameters.Add(New SqlParameter("@client", ""))
        End If
        If cmdGrade.CommandText = "" Then
            cmdGrade.CommandType = CommandType.StoredProcedure
            cmdGrade.CommandText = "rf3_get_client_grades"
            cmdGrade.Parameters.Add(New SqlParameter("@client", ""))
        End If
    End Sub

    Private Sub ClearClientInfo()
        m_ClientExists = False
        m_ClientName = ""
        m_Status = ""
        m_DIEnabledFlag = False
        m_DebugEnabledFlag = False
        m_ReceiptASNExcessQtyPercent = 0
        m_PickingAttrPagesAck = ""
        m_CustomisationCode = ""
        m_CartonMethod = ""
        m_DefaultTrxMethod = ""
        m_SerialCheckdigitFlag = ""
        m_SerialCheckdigitType = ""
        m_ProductCheckdigitFlag = ""
        m_BackOrderFlag = ""
        m_ReferenceFlag = ""
        m_PickByWOAllowBlankLocationFlag = ""
        m_PickingAllowOverPickFlag = ""
        m_PickingCreateSONumFlag = ""
        m_PickingDisplayPickedOKMsgFlag = ""
        m_PickingDisplaySKUQtyReachedMsgFlag = ""
        m_PickingRequirePickedPalletNoFlag = ""
        m_PickingPickByOrderOption = ""
        m_ReceiptAllowBlindReceiptFlag = ""
        m_ReceiptAllowExcessReceiptFlag = ""
        m_ReceiptAllowUnlistedItemFlag = ""
        m_ReceiptAutoCloseASNFlag = ""
        m_ReceiptCallPutawayAfterCheckinFlag = ""
        m_ReceiptPalletAllowMixItemFlag = ""
        m_ReceiptPalletFindLocationAtStartFlag = ""
        m_ReceiptUseLastUOMFlag = ""
        m_ReturnsPalletAllowMixItemFlag = ""
        m_StkcountRecountConfirmationFlag = ""
        m_StkcountStocktakeFlag = ""
        ' The grade list is cleared here but m_DataIdentifier is not. GetClientInfo replaces that
        ' object on each of its exit paths instead.
        m_GradeList.Clear()
    End Sub

    ''' <summary>
    ''' Clears first, so a blank, unknown or failed client leaves every setting empty and
    ''' ClientExists False.
    ''' </summary>
    Private Sub GetClientInfo()
        ClearClientInfo()

        ' Returns before any database work, and the new empty clsDataIdentifier drops the previous
        ' client's identifiers.
        If m_Client = "" Then
            m_DataIdentifier = New clsDataIdentifier
            Exit Sub
        End If

        modSQL2K.TestConnection(cmd)
        ' Must run before the parameter value is set, since @client exists only once
        ' InitCommandText has added it.
        InitCommandText()
        cmd.Parameters("@client").Value = m_Client

        Try
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            ' Unlike clsCartonInfo, a failed client query is passed to ErrorMsgBox, with text
            ' built by ExceptionMessage from the exception and the command.
            ErrorMsgBox(ExceptionMessage("SQL Exception", ex, cmd), "Client")
            m_DataIdentifier = New clsDataIdentifier
            Exit Sub
        End Try

        ' A read error partway through the row leaves the settings read so far in place, while
        ' ClientExists, and with it IsActive, stays False.
        Try
            ' Only the first row is used.
            While rdr.Read()
                m_ClientName = rdr("client_name").ToString
                m_Status = rdr("status").ToString
                ' Only an exact "Y" counts: "y", "N" or a null column all give False.
                m_DIEnabledFlag = (rdr("di_enabled_flag").ToString = "Y")
                m_DebugEnabledFlag = (rdr("debug_enabled_flag").ToString = "Y")
                m_ReceiptASNExcessQtyPercent = DBDouble(rdr("receipt_asn_excess_qty_percent"))
                m_PickingAttrPagesAck = rdr("picking_attr_pages_ack").ToString
                m_CustomisationCode = rdr("customisation_code").ToString
                m_CartonMethod = rdr("carton_method").ToString
                m_DefaultTrxMethod = rdr("default_trx_method").ToString
                m_SerialCheckdigitFlag = rdr("serial_checkdigit_flag").ToString
                m_SerialCheckdigitType = rdr("serial_checkdigit_type").ToString
                m_ProductCheckdigitFlag = rdr("product_checkdigit_flag").ToString
                m_BackOrderFlag = rdr("back_order_flag").ToString
                m_ReferenceFlag = rdr("reference_flag").ToString
                m_PickByWOAllowBlankLocationFlag = rdr("pick_by_wo_allow_blank_location_flag").ToString
                m_PickingAllowOverPickFlag = rdr("picking_allow_over_pick_flag").ToString
                m_PickingCreateSONumFlag = rdr("picking_create_so_num_flag").ToString
                m_PickingDisplayPickedOKMsgFlag = rdr("picking_display_picked_ok_msg_flag").ToString
                m_PickingDisplaySKUQtyReachedMsgFlag = rdr("picking_display_sku_qty_reached_msg_flag").ToString
                m_PickingRequirePickedPalletNoFlag = rdr("picking_require_picked_pallet_no_flag").ToString
                m_PickingPickByOrderOption = rdr("picking_pick_by_order_option").ToString
                m_ReceiptAllowBlindReceiptFlag = rdr("receipt_allow_blind_receipt_flag").ToString
                m_ReceiptAllowExcessReceiptFlag = rdr("receipt_allow_excess_receipt_flag").ToString
                m_ReceiptAllowUnlistedItemFlag = rdr("receipt_allow_unlisted_item_flag").ToString
                m_ReceiptAutoCloseASNFlag = rdr("receipt_auto_close_asn_flag").ToString
                m_ReceiptCallPutawayAfterCheckinFlag = rdr("receipt_call_putaway_after_checkin_flag").ToString
                m_ReceiptPalletAllowMixItemFlag = rdr("receipt_pallet_allow_mix_item_flag").ToString
                m_ReceiptPalletFindLocationAtStartFlag = rdr("receipt_pallet_find_location_at_start_flag").ToString
                m_ReceiptUseLastUOMFlag = rdr("receipt_use_last_uom_flag").ToString
                m_ReturnsPalletAllowMixItemFlag = rdr("returns_pallet_allow_mix_item_flag").ToString
                m_StkcountRecountConfirmationFlag = rdr("stkcount_recount_confirmation_flag").ToString
                m_StkcountStocktakeFlag = rdr("stkcount_stocktake_flag").ToString
                ' Set last, so it is True only when the whole row was read.
                m_ClientExists = True
                Exit While
            End While
        Catch ex As Exception
        End Try

        Try
            ' Closed before the grade query runs; only a SqlException raised while closing is
            ' swallowed.
            rdr.Close()
        Catch ex As SqlException
        End Try

        ' Built on every load that reaches this point, even when no row came back. In that case
        ' m_DIEnabledFlag is False from the clear.
        m_DataIdentifier = New clsDataIdentifier(m_Client, m_DIEnabledFlag)

        ' Grades are read only for a client whose row was found.
        If Not m_ClientExists Then Exit Sub

        ' Called for cmdGrade just as it was for cmd before the client query.
        modSQL2K.TestConnection(cmdGrade)
        cmdGrade.Parameters("@client").Value = m_Client
        Try
            rdr = cmdGrade.ExecuteReader
        Catch ex As Exception
            ' A failed grade query is silent and leaves the grade list empty, while the client
            ' settings and ClientExists stay as read.
            Exit Sub
        End Try

        Try
            ' Each row becomes one clsGrade, and BondedFlag is True only for an exact "Y".
            While rdr.Read()
                Dim oGrade As New clsGrade
                oGrade.Grade = rdr("grade").ToString
                oGrade.Description = rdr("description").ToString
                oGrade.BondedFlag = (rdr("bonded_flag").ToString = "Y")
                ' For a repeated grade code the first row is kept and later ones are dropped, so
                ' Add never meets a duplicate key. Example: rows A, B, A give two entries, with A
                ' holding the first row's description.
                If Not m_GradeList.ContainsKey(oGrade.Grade) Then m_GradeList.Add(oGrade.Grade, oGrade)
            End While
        Catch ex As Exception
        End Try

        Try
            rdr.Close()
        Catch ex As SqlException
        End Try
    End Sub

    ''' <summary>
    ''' Setting the client reads its settings at once.
    ''' </summary>
    Public Property Client() As String
        Get
            Return m_Client
        End Get
        Set(ByVal Value As String)
            m_Client = Value
            ' Every assignment reloads, even with the same client, and a blank value empties all
            ' settings.
            GetClientInfo()
        End Set
    End Property

    Public ReadOnly Property ClientExists() As Boolean
        Get
            Return m_ClientExists
        End Get
    End Property

    Public ReadOnly Property ClientName() As String
        Get
            Return m_ClientName
        End Get
    End Property

    Public ReadOnly Property Status() As String
        Get
            Return m_Status
        End Get
    End Property

    ''' <summary>
    ''' True for a client that exists with status ACTIVE.
    ''' </summary>
    Public ReadOnly Property IsActive() As Boolean
        Get
            ' The status comparison is exact and case-sensitive, so "active" or "ACTIVE " with a
            ' trailing space gives False.
            Return m_ClientExists And m_Status = "ACTIVE"
        End Get
    End Property

    Public ReadOnly Property DIEnabledFlag() As Boolean
        Get
            Return m_DIEnabledFlag
        End Get
    End Property

    Public ReadOnly Property DebugEnabledFlag() As Boolean
        Get
            Return m_DebugEnabledFlag
        End Get
    End Property

    ''' <summary>
    ''' Read through DBDouble; it is 0 for a blank, unknown or failed client.
    ''' </summary>
    Public ReadOnly Property ReceiptASNExcessQtyPercent() As Double
        Get
            Return m_ReceiptASNExcessQtyPercent
        End Get
    End Property

    ''' <summary>
    ''' True when the client's picking_attr_pages_ack setting lists the attribute page InPage
    ''' ("1" to "4"), e.g. "13" for pages 1 and 3.
    ''' </summary>
    Public Function PickingAttrPagesAcknowledgementRequired(ByVal InPage As String) As Boolean
        ' Needed because InStr with an empty search string returns 1, which would report every
        ' page as required.
        If InPage = "" Then Return False
        ' A substring search of the whole setting. With "13", page "3" gives InStr 2 and True, and
        ' page "2" gives 0 and False; a longer InPage matches only as a run of adjacent
        ' characters.
        Return InStr(m_PickingAttrPagesAck, InPage) > 0
    End Function

    ''' <summary>
    ''' Never Nothing: a blank or unknown client gives an object with no identifiers.
    ''' </summary>
    Public ReadOnly Property DataIdentifier() As clsDataIdentifier
        Get
            ' A new object after each reload, so read it again after setting Client rather than
            ' keeping an earlier reference.
            Return m_DataIdentifier
        End Get
    End Property

    Public ReadOnly Property GradeList() As Dictionary(Of String, clsGrade)
        Get
            ' The live dictionary, not a copy. It is emptied and refilled on each reload, and a
            ' caller's changes alter it.
            Return m_GradeList
        End Get
    End Property

    Public ReadOnly Property CustomisationCode() As String
        Get
            Return m_CustomisationCode
        End Get
    End Property

    Public ReadOnly Property CartonMethod() As String
        Get
            Return m_CartonMethod
        End Get
    End Property

    Public ReadOnly Property DefaultTrxMethod() As String
        Get
            Return m_DefaultTrxMethod
        End Get
    End Property

    ''' <summary>
    ''' Empty for a blank, unknown or failed client, like every string setting, so an empty value is
    ''' distinct from an explicit "N".
    ''' </summary>
    Public ReadOnly Property SerialCheckdigitFlag() As String
        Get
            Return m_SerialCheckdigitFlag
        End Get
    End Property

    ''' <summary>
    ''' clsCheckdigit.VerifyCheckdigit takes a type text of this kind. It trims and upper-cases the
    ''' text, matches MOD11 or LUHN, and treats anything else, empty included, as MOD10.
    ''' </summary>
    Public ReadOnly Property SerialCheckdigitType() As String
        Get
            Return m_SerialCheckdigitType
        End Get
    End Property

    Public ReadOnly Property ProductCheckdigitFlag() As String
        Get
            Return m_ProductCheckdigitFlag
        End Get
    End Property

    Public ReadOnly Property BackOrderFlag() As String
        Get
            Return m_BackOrderFlag
        End Get
    End Property

    Public ReadOnly Property ReferenceFlag() As String
        Get
            Return m_ReferenceFlag
        End Get
    End Property

    Public ReadOnly Property PickByWOAllowBlankLocationFlag() As String
        Get
            Return m_PickByWOAllowBlankLocationFlag
        End Get
    End Property

    Public ReadOnly Property PickingAllowOverPickFlag() As String
        Get
            Return m_PickingAllowOverPickFlag
        End Get
    End Property

    Public ReadOnly Property PickingCreateSONumFlag() As String
        Get
            Return m_PickingCreateSONumFlag
        End Get
    End Property

    Public ReadOnly Property PickingDisplayPickedOKMsgFlag() As String
        Get
            Return m_PickingDisplayPickedOKMsgFlag
        End Get
    End Property

    Public ReadOnly Property PickingDisplaySKUQtyReachedMsgFlag() As String
        Get
            Return m_PickingDisplaySKUQtyReachedMsgFlag
        End Get
    End Property

    Public ReadOnly Property PickingRequirePickedPalletNoFlag() As String
        Get
            Return m_PickingRequirePickedPalletNoFlag
        End Get
    End Property

    ''' <summary>
    ''' Passed on as raw text; no set of allowed values is checked here.
    ''' </summary>
    Public ReadOnly Property PickingPickByOrderOption() As String
        Get
            Return m_PickingPickByOrderOption
        End Get
    End Property

    Public ReadOnly Property ReceiptAllowBlindReceiptFlag() As String
        Get
            Return m_ReceiptAllowBlindReceiptFlag
        End Get
    End Property

    Public ReadOnly Property ReceiptAllowExcessReceiptFlag() As String
        Get
            Return m_ReceiptAllowExcessReceiptFlag
        End Get
    End Property

    Public ReadOnly Property ReceiptAllowUnlistedItemFlag() As String
        Get
            Return m_ReceiptAllowUnlistedItemFlag
        End Get
    End Property

    Public ReadOnly Property ReceiptAutoCloseASNFlag() As String
        Get
            Return m_ReceiptAutoCloseASNFlag
        End Get
    End Property

    Public ReadOnly Property ReceiptCallPutawayAfterCheckinFlag() As String
        Get
            Return m_ReceiptCallPutawayAfterCheckinFlag
        End Get
    End Property

    Public ReadOnly Property ReceiptPalletAllowMixItemFlag() As String
        Get
            Return m_ReceiptPalletAllowMixItemFlag
        End Get
    End Property

    Public ReadOnly Property ReceiptPalletFindLocationAtStartFlag() As String
        Get
            Return m_ReceiptPalletFindLocationAtStartFlag
        End Get
    End Property

    Public ReadOnly Property ReceiptUseLastUOMFlag() As String
        Get
            Return m_ReceiptUseLastUOMFlag
        End Get
    End Property

    Public ReadOnly Property ReturnsPalletAllowMixItemFlag() As String
        Get
            Return m_ReturnsPalletAllowMixItemFlag
        End Get
    End Property

    Public ReadOnly Property StkcountRecountConfirmationFlag() As String
        Get
            Return m_StkcountRecountConfirmationFlag
        End Get
    End Property

    Public ReadOnly Property StkcountStocktakeFlag() As String
        Get
            Return m_StkcountStocktakeFlag
        End Get
    End Property

End Class
