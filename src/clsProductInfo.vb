' Loads one product's master data for a client and item number through SQL Server stored
' procedures and holds it in fields that the properties expose. The constructor, the ItemNo setter
' and Refresh all go through GetProductInfo, which first clears every loaded value and then runs
' up to four reader queries, one for each bit set in the query mode. Those queries fill the
' attribute fields and the barcode, UOM and PPQ lists. The index lookups and CalcLowestUOMQty read
' only those loaded lists, while CalcPickUnit and the three existence checks each run their own
' procedure. All queries share the command fields and a single reader field, and Client must be
' set before ItemNo because only the ItemNo setter reloads.
Imports System.Data.SqlClient

Imports WMS_RF3_ClassLibrary

Public Class clsProductInfo
    ''' <summary>
    ''' Bit flags that choose which parts GetProductInfo loads: ATTR loads the attribute fields, SKU
    ''' the barcode list, UOM the unit list and PPQ the PPQ list. The named combinations are sums of
    ''' these bits, for example ATTR_UOM = 1 + 4 = 5.
    ''' </summary>
    Enum QueryMode_Enum
        NONE = 0
        ATTR = 1
        SKU = 2
        UOM = 4
        PPQ = 8
        ''' <summary>
        ''' All four bits set (1 + 2 + 4 + 8), so every section of GetProductInfo runs.
        ''' </summary>
        ALL = 15
        ATTR_SKU = 3
        ATTR_UOM = 5
        SKU_UOM = 6
    End Enum

    ''' <summary>
    ''' Serial number flag restriction given as the constructor's query mode; NonFlag restricts
    ''' nothing, so the whole product is read.
    ''' </summary>
    Enum enmSerialNoFlag
        NonFlag = QueryMode_Enum.ALL
    End Enum

    ''' <summary>
    ''' Commands built once by InitCommandText and then reused, with only their parameter values
    ''' changing per call: cmd1 reads attributes, cmd2 UOMs, cmd3 barcodes, cmd4 PPQ, and cmd5 to
    ''' cmd7 run the existence checks.
    ''' </summary>
    Dim cmd1 As New SqlCommand
    Dim cmd2 As New SqlCommand
    Dim cmd3 As New SqlCommand
    Dim cmd4 As New SqlCommand
    Dim cmd5 As New SqlCommand
    Dim cmd6 As New SqlCommand
    Dim cmd7 As New SqlCommand
    ''' <summary>
    ''' Unlike cmd1 to cmd7, this command has its text and parameters rebuilt on every CalcPickUnit
    ''' call.
    ''' </summary>
    Dim cmdX As New SqlCommand
    ''' <summary>
    ''' One reader shared by all four load sections; each section closes it before the next section
    ''' opens a new one.
    ''' </summary>
    Dim rdr As SqlDataReader
    ''' <summary>
    ''' True only after the attribute query returned a row and every column before the optional pick
    ''' flag was read; it stays False when the ATTR bit is off.
    ''' </summary>
    Dim m_RecordExists As Boolean
    Dim m_Client As String
    Dim m_ItemNo As String
    Dim m_ItemDescription As String
    Dim m_ProductClass As String
    Dim m_ProductGroup As String
    Dim m_Category As String
    Dim m_Status As String
    Dim m_BondedFlag As String
    Dim m_BatchNoFlag As String
    Dim m_LotNoFlag As String
    Dim m_ExpiryDateFlag As String
    Dim m_MfgDateFlag As String
    Dim m_ItemSizeFlag As String
    Dim m_ItemColorFlag As String
    Dim m_ItemClassFlag As String
    Dim m_WeightRequiredFlag As String
    Dim m_DimensionsFlag As String
    Dim m_SerialNoFlag As String
    Dim m_NumSerial As Integer
    Dim m_SerialLength As Integer
    Dim m_SupplierFlag As String
    Dim m_OwnerFlag As String
    Dim m_CountryOriginFlag As String
    Dim m_NonStandardPackFlag As String
    Dim m_OthersFlag As String
    Dim m_CatchWeightFlag As String
    Dim m_Remarks As String
    Dim m_Remark2 As String
    Dim m_LowestUOM As String
    Dim m_DefaultGrade As String
    Dim m_DefaultCountryOrigin As String
    Dim m_ImageFilename As String
    ''' <summary>
    ''' Holds "" whenever the attribute query's result has no such column.
    ''' </summary>
    Dim m_ItemNoNextLevelChildFlag_Pick As String = ""
    Dim m_UOMList As New ArrayList
    Dim m_BarcodeList As New ArrayList
    Dim m_PPQList As New ArrayList
    ''' <summary>
    ''' Read by GetProductInfo on every load, so changing it takes effect only on the next Refresh
    ''' or ItemNo assignment.
    ''' </summary>
    Dim m_QueryMode As QueryMode_Enum = QueryMode_Enum.ALL

    ''' <summary>
    ''' The query mode is taken as an Integer and stored as the enum, so any bit combination is
    ''' accepted. The product is loaded right away only when both client and item number are
    ''' non-empty; otherwise the object starts empty until ItemNo is set or Refresh is called.
    ''' </summary>
    Sub New(Optional ByVal InClient As String = "", _
            Optional ByVal InItemNo As String = "", _
            Optional ByVal InQueryMode As Integer = QueryMode_Enum.ALL)
        m_Client = InClient
        m_ItemNo = InItemNo
        m_QueryMode = InQueryMode

        If m_Client <> "" And m_ItemNo <> "" Then
            GetProductInfo()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the product using the current Client, ItemNo and QueryMode. This is the way to apply
    ''' a change to Client or QueryMode, since neither setter reloads.
    ''' </summary>
    Sub Refresh()
        GetProductInfo()
    End Sub

    ''' <summary>
    ''' Prepares all seven stored-procedure commands in one pass, each with placeholder parameter
    ''' values. The guard stops the parameters from being added a second time on later calls,
    ''' because the callers only assign values to parameters that are looked up by name.
    ''' </summary>
    Private Sub InitCommandText()
        If cmd1.CommandText = "" Or cmd2.CommandText = "" Then
            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.CommandText = "rf3_get_product_info"
            cmd1.Parameters.Add(New SqlParameter("@client", ""))
            cmd1.Parameters.Add(New SqlParameter("@item_no", ""))

            cmd2.CommandType = CommandType.StoredProcedure
            cmd2.CommandText = "rf3_get_product_uom"
            cmd2.Parameters.Add(New SqlParameter("@client", ""))
            cmd2.Parameters.Add(New SqlParameter("@item_no", ""))
            cmd2.Parameters.Add(New SqlParameter("@uom", ""))

            cmd3.CommandType = CommandType.StoredProcedure
            cmd3.CommandText = "rf3_get_product_barcode"
            cmd3.Parameters.Add(New SqlParameter("@client", ""))
            cmd3.Parameters.Add(New SqlParameter("@item_no", ""))

            cmd4.CommandType = CommandType.StoredProcedure
            cmd4.CommandText = "rf3_get_product_ppq"
            cmd4.Parameters.Add(New SqlParameter("@client", ""))
            cmd4.Parameters.Add(New SqlParameter("@item_no", ""))

            cmd5.CommandType = CommandType.StoredProcedure
            cmd5.CommandText = "rf3_check_product_id"
            cmd5.Parameters.Add(New SqlParameter("@client", ""))
            cmd5.Parameters.Add(New SqlParameter("@item_no", ""))
            cmd5.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            cmd5.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            cmd6.CommandType = CommandType.StoredProcedure
            cmd6.CommandText = "rf3_check_product_id_and_sku"
            cmd6.Parameters.Add(New SqlParameter("@client", ""))
            cmd6.Parameters.Add(New SqlParameter("@item_no", ""))
            cmd6.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            cmd6.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

            cmd7.CommandType = CommandType.StoredProcedure
            cmd7.CommandText = "rf3_check_product_sku"
            cmd7.Parameters.Add(New SqlParameter("@client", ""))
            cmd7.Parameters.Add(New SqlParameter("@sku_no", ""))
            cmd7.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
            cmd7.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue
        End If
    End Sub

    ''' <summary>
    ''' Clears the previous product, then runs the attribute, barcode, UOM and PPQ queries in that
    ''' order, each only if its bit is set in m_QueryMode. When a query fails to execute, the code
    ''' jumps to the label of the next section, so one failing part does not stop the others. When a
    ''' read fails partway through, the rows already added stay in the list.
    ''' </summary>
    Private Sub GetProductInfo()
        Dim obj As clsProductInfo_UOM
        Dim obj2 As clsProductInfo_Barcode
        Dim obj3 As clsProductInfo_PPQ

        ' Clearing comes before the key check, so a blank client or item number leaves an empty
        ' object with RecordExists False.
        ClearProductInfo()

        If m_Client = "" Or m_ItemNo = "" Then Exit Sub

        Call InitCommandText()

        ' And here is a bitwise test whose non-zero result counts as True; with mode 6 (SKU_UOM),
        ' 6 And 1 = 0 skips this section, while 6 And 2 and 6 And 4 run the barcode and UOM
        ' sections.
        If m_QueryMode And QueryMode_Enum.ATTR Then

            Call TestConnection(cmd1)

            cmd1.Parameters("@client").Value = m_Client
            cmd1.Parameters("@item_no").Value = m_ItemNo

            Try
                rdr = cmd1.ExecuteReader
            Catch ex As Exception
                GoTo SkipAttr
            End Try

            Try
                ' Only the first row is used; Exit Do at the end of the loop body leaves after it.
                ' If a column is missing, the outer Catch ends the read, keeping the fields set so
                ' far with RecordExists still False.
                Do While rdr.Read
                    m_ItemDescription = rdr("item_description").ToString
                    m_ProductClass = rdr("product_class").ToString
                    m_ProductGroup = rdr("product_group").ToString
                    m_Category = rdr("category").ToString
                    m_Status = rdr("status").ToString

                    m_BondedFlag = rdr("bonded_flag").ToString
                    m_BatchNoFlag = rdr("batch_no_flag").ToString
                    m_LotNoFlag = rdr("lot_no_flag").ToString
                    m_ExpiryDateFlag = rdr("expiry_date_flag").ToString
                    m_MfgDateFlag = rdr("mfg_date_flag").ToString
                    m_ItemSizeFlag = rdr("item_size_flag").ToString
                    m_ItemColorFlag = rdr("item_color_flag").ToString
                    m_ItemClassFlag = rdr("item_class_flag").ToString
                    m_WeightRequiredFlag = rdr("weight_required_flag").ToString
                    m_DimensionsFlag = rdr("dimensions_flag").ToString

                    ' Keeps only the first character, uppercased, so a value such as "yes" becomes
                    ' "Y" and an empty value stays "".
                    m_SerialNoFlag = UCase(Mid(rdr("serial_no_flag").ToString, 1, 1))

                    Try
                        ' A NULL or non-numeric length turns into a string that CInt rejects, so
                        ' the length falls back to 0.
                        m_SerialLength = CInt(rdr("serial_length").ToString)
                    Catch ex As Exception
                        m_SerialLength = 0
                    End Try

                    Try
                        ' Val yields 0 for empty or non-numeric text, so the count defaults to 1;
                        ' for example "" becomes 0 and then 1, and "3" stays 3.
                        m_NumSerial = Val(rdr("num_serial").ToString)
                        If m_NumSerial = 0 Then m_NumSerial = 1
                    Catch ex As Exception
                        m_NumSerial = 1
                    End Try

                    ' With a serial flag of "Y" or "T" the count is capped at 1; for example a
                    ' flag of "t" with num_serial 4 ends up as "T" with a count of 1.
                    If m_SerialNoFlag = "Y" Or m_SerialNoFlag = "T" Then
                        If m_NumSerial > 1 Then
                            m_NumSerial = 1
                        End If
                    End If

                    m_SupplierFlag = rdr("supplier_flag").ToString
                    m_OwnerFlag = rdr("owner_flag").ToString
                    m_CountryOriginFlag = rdr("country_origin_flag").ToString
                    m_NonStandardPackFlag = rdr("nonstandard_pack_flag").ToString
                    m_OthersFlag = rdr("others_flag").ToString
                    m_CatchWeightFlag = rdr("catch_weight_flag").ToString
                    m_Remarks = rdr("remarks").ToString
                    m_Remark2 = rdr("remark2").ToString

                    m_LowestUOM = rdr("lowest_uom").ToString

                    m_DefaultGrade = rdr("default_grade").ToString
                    m_DefaultCountryOrigin = rdr("default_country_origin").ToString

                    m_ImageFilename = rdr("image_filename").ToString

                    ' Set before the optional column is read, so a missing pick-flag column cannot
                    ' leave the product marked as not found.
                    m_RecordExists = True

                    ' Read apart, so a product master without this column still loads.
                    Try
                        m_ItemNoNextLevelChildFlag_Pick = rdr("item_no_next_level_child_flag_pick").ToString
                    Catch ex As Exception
                        m_ItemNoNextLevelChildFlag_Pick = ""
                    End Try

                    Exit Do
                Loop
            Catch ex As Exception
            End Try

            Try
                rdr.Close()
            Catch ex As SqlException
            End Try
        End If

SkipAttr:
        ' The SKU bit loads barcode rows; each row becomes one barcode entry together with its
        ' unit and lowest-unit quantity.
        If m_QueryMode And QueryMode_Enum.SKU Then
            Call TestConnection(cmd3)

            cmd3.Parameters("@client").Value = m_Client
            cmd3.Parameters("@item_no").Value = m_ItemNo

            Try
                rdr = cmd3.ExecuteReader
            Catch ex As Exception
                GoTo SkipSKU
            End Try

            Try
                Do While rdr.Read
                    obj2 = New clsProductInfo_Barcode

                    obj2.BarcodeNo = rdr("barcode_no")
                    obj2.UOM = rdr("uom").ToString
                    obj2.LUOMQty = DBDouble(rdr("luom_qty"))
                    obj2.ItemSize = rdr("item_size").ToString
                    obj2.ItemColor = rdr("item_color").ToString
                    obj2.ItemClass = rdr("item_class").ToString
                    obj2.CountryOrigin = rdr("country_origin").ToString

                    m_BarcodeList.Add(obj2)
                Loop
            Catch ex As Exception
            End Try

            Try
                rdr.Close()
            Catch ex As SqlException
            End Try
        End If

SkipSKU:
        ' The UOM bit loads unit rows from cmd2; its @uom parameter keeps the empty value set in
        ' InitCommandText.
        If m_QueryMode And QueryMode_Enum.UOM Then
            Call TestConnection(cmd2)

            cmd2.Parameters("@client").Value = m_Client
            cmd2.Parameters("@item_no").Value = m_ItemNo

            Try
                rdr = cmd2.ExecuteReader
            Catch ex As Exception
                GoTo SkipUOM
            End Try

            Try
                Do While rdr.Read
                    obj = New clsProductInfo_UOM

                    obj.UOM = rdr("uom").ToString
                    obj.UOMSequence = rdr("uom_sequence")
                    obj.ChildUOM = rdr("child_uom").ToString
                    obj.ChildUOMQty = DBDouble(rdr("child_uom_qty"))
                    obj.LUOMQty = DBDouble(rdr("luom_equivalent"))

                    obj.ItemHeight = DBDouble(rdr("item_height"))
                    obj.ItemWidth = DBDouble(rdr("item_width"))
                    obj.ItemDepth = DBDouble(rdr("item_depth"))
                    obj.ItemWeight = DBDouble(rdr("item_weight"))
                    obj.ItemVolume = DBDouble(rdr("item_volume"))

                    m_UOMList.Add(obj)
                Loop
            Catch ex As Exception
            End Try

            Try
                rdr.Close()
            Catch ex As SqlException
            End Try
        End If

SkipUOM:
        ' The PPQ section is the last one, so when its query fails to execute the method simply
        ' returns.
        If m_QueryMode And QueryMode_Enum.PPQ Then
            Call TestConnection(cmd4)

            cmd4.Parameters("@client").Value = m_Client
            cmd4.Parameters("@item_no").Value = m_ItemNo

            Try
                rdr = cmd4.ExecuteReader
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                Do While rdr.Read
                    obj3 = New clsProductInfo_PPQ

                    obj3.PPQCode = rdr("ppq_code")
                    obj3.PPQPacking = rdr("ppq_packing")
                    obj3.PPQQty = DBDouble(rdr("ppq_qty"))

                    m_PPQList.Add(obj3)
                Loop
            Catch ex As Exception
            End Try

            Try
                rdr.Close()
            Catch ex As SqlException
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Resets every loaded value and list but leaves the client, item number and query mode
    ''' untouched. m_NumSerial resets to 1, matching the default the attribute read applies.
    ''' </summary>
    Private Sub ClearProductInfo()
        m_ItemDescription = ""
        m_ProductClass = ""
        m_ProductGroup = ""
        m_Category = ""
        m_Status = ""
        m_BondedFlag = ""
        m_BatchNoFlag = ""
        m_LotNoFlag = ""
        m_ExpiryDateFlag = ""
        m_MfgDateFlag = ""
        m_ItemSizeFlag = ""
        m_ItemColorFlag = ""
        m_ItemClassFlag = ""
        m_WeightRequiredFlag = ""
        m_DimensionsFlag = ""
        m_SerialNoFlag = ""
        m_ItemNoNextLevelChildFlag_Pick = ""
        m_SerialLength = 0
        m_NumSerial = 1
        m_SupplierFlag = ""
        m_OwnerFlag = ""
        m_CountryOriginFlag = ""
        m_NonStandardPackFlag = ""
        m_OthersFlag = ""
        m_CatchWeightFlag = ""
        m_Remarks = ""
        m_Remark2 = ""
        m_LowestUOM = ""
        m_DefaultGrade = ""
        m_DefaultCountryOrigin = ""
        m_ImageFilename = ""
        m_UOMList.Clear()
        m_BarcodeList.Clear()
        m_PPQList.Clear()
        m_RecordExists = False
    End Sub

    Public Property Client() As String
        Get
            Return (m_Client)
        End Get
        Set(ByVal Value As String)
            ' Does not reload; set Client before ItemNo, or call Refresh afterwards.
            m_Client = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning an item number always reloads with the current Client and QueryMode, even when the
    ''' value is unchanged.
    ''' </summary>
    Public Property ItemNo() As String
        Get
            Return (m_ItemNo)
        End Get
        Set(ByVal Value As String)
            m_ItemNo = Value

            Call GetProductInfo()
        End Set
    End Property

    ''' <summary>
    ''' This setter and the other attribute setters change only the in-memory copy; the next load
    ''' overwrites them.
    ''' </summary>
    Public Property ItemDescription() As String
        Get
            Return (m_ItemDescription)
        End Get
        Set(ByVal Value As String)
            m_ItemDescription = Value
        End Set
    End Property

    Public Property ProductClass() As String
        Get
            Return (m_ProductClass)
        End Get
        Set(ByVal Value As String)
            m_ProductClass = Value
        End Set
    End Property

    Public Property ProductGroup() As String
        Get
            Return (m_ProductGroup)
        End Get
        Set(ByVal Value As String)
            m_ProductGroup = Value
        End Set
    End Property

    Public Property Category() As String
        Get
            Return (m_Category)
        End Get
        Set(ByVal Value As String)
            m_Category = Value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return (m_Status)
        End Get
        Set(ByVal Value As String)
            m_Status = Value
        End Set
    End Property

    Public Property BondedFlag() As String
        Get
            Return (m_BondedFlag)
        End Get
        Set(ByVal Value As String)
            m_BondedFlag = Value
        End Set
    End Property

    Public Property BatchNoFlag() As String
        Get
            Return (m_BatchNoFlag)
        End Get
        Set(ByVal Value As String)
            m_BatchNoFlag = Value
        End Set
    End Property

    Public Property LotNoFlag() As String
        Get
            Return (m_LotNoFlag)
        End Get
        Set(ByVal Value As String)
            m_LotNoFlag = Value
        End Set
    End Property

    Public Property ExpiryDateFlag() As String
        Get
            Return (m_ExpiryDateFlag)
        End Get
        Set(ByVal Value As String)
            m_ExpiryDateFlag = Value
        End Set
    End Property

    Public Property MfgDateFlag() As String
        Get
            Return (m_MfgDateFlag)
        End Get
        Set(ByVal Value As String)
            m_MfgDateFlag = Value
        End Set
    End Property

    Public Property ItemSizeFlag() As String
        Get
            Return (m_ItemSizeFlag)
        End Get
        Set(ByVal Value As String)
            m_ItemSizeFlag = Value
        End Set
    End Property

    Public Property ItemColorFlag() As String
        Get
            Return (m_ItemColorFlag)
        End Get
        Set(ByVal Value As String)
            m_ItemColorFlag = Value
        End Set
    End Property

    Public Property ItemClassFlag() As String
        Get
            Return (m_ItemClassFlag)
        End Get
        Set(ByVal Value As String)
            m_ItemClassFlag = Value
        End Set
    End Property

    Public Property WeightRequiredFlag() As String
        Get
            Return (m_WeightRequiredFlag)
        End Get
        Set(ByVal Value As String)
            m_WeightRequiredFlag = Value
        End Set
    End Property

    Public Property DimensionsFlag() As String
        Get
            Return (m_DimensionsFlag)
        End Get
        Set(ByVal Value As String)
            m_DimensionsFlag = Value
        End Set
    End Property

    ''' <summary>
    ''' Loaded values are a single uppercase character or "", but this setter stores any string as
    ''' given.
    ''' </summary>
    Public Property SerialNoFlag() As String
        Get
            Return (m_SerialNoFlag)
        End Get
        Set(ByVal Value As String)
            m_SerialNoFlag = Value
        End Set
    End Property

    Public Property SerialLength() As Integer
        Get
            Return (m_SerialLength)
        End Get
        Set(ByVal Value As Integer)
            m_SerialLength = Value
        End Set
    End Property

    ''' <summary>
    ''' Loaded values are at least 1, and at most 1 when the serial flag is "Y" or "T"; the setter
    ''' applies neither rule.
    ''' </summary>
    Public Property NumSerial() As Integer
        Get
            Return (m_NumSerial)
        End Get
        Set(ByVal Value As Integer)
            m_NumSerial = Value
        End Set
    End Property

    Public Property SupplierFlag() As String
        Get
            Return (m_SupplierFlag)
        End Get
        Set(ByVal Value As String)
            m_SupplierFlag = Value
        End Set
    End Property

    Public Property OwnerFlag() As String
        Get
            Return (m_OwnerFlag)
        End Get
        Set(ByVal Value As String)
            m_OwnerFlag = Value
        End Set
    End Property

    Public Property CountryOriginFlag() As String
        Get
            Return (m_CountryOriginFlag)
        End Get
        Set(ByVal Value As String)
            m_CountryOriginFlag = Value
        End Set
    End Property

    Public Property NonStandardPackFlag() As String
        Get
            Return (m_NonStandardPackFlag)
        End Get
        Set(ByVal Value As String)
            m_NonStandardPackFlag = Value
        End Set
    End Property

    Public Property OthersFlag() As String
        Get
            Return (m_OthersFlag)
        End Get
        Set(ByVal Value As String)
            m_OthersFlag = Value
        End Set
    End Property

    ''' <summary>
    ''' "Y" when picking the item also asks for its next-level child item.
    ''' </summary>
    Public ReadOnly Property ItemNoNextLevelChildFlag_Pick() As String
        Get
            Return m_ItemNoNextLevelChildFlag_Pick
        End Get
    End Property

    Public Property CatchWeightFlag() As String
        Get
            Return (m_CatchWeightFlag)
        End Get
        Set(ByVal Value As String)
            m_CatchWeightFlag = Value
        End Set
    End Property

    Public Property Remarks() As String
        Get
            Return (m_Remarks)
        End Get
        Set(ByVal Value As String)
            m_Remarks = Value
        End Set
    End Property

    Public Property Remark2() As String
        Get
            Return (m_Remark2)
        End Get
        Set(ByVal Value As String)
            m_Remark2 = Value
        End Set
    End Property

    Public Property LowestUOM() As String
        Get
            Return (m_LowestUOM)
        End Get
        Set(ByVal Value As String)
            m_LowestUOM = Value
        End Set
    End Property

    Public Property DefaultGrade() As String
        Get
            Return (m_DefaultGrade)
        End Get
        Set(ByVal Value As String)
            m_DefaultGrade = Value
        End Set
    End Property

    Public Property DefaultCountryOrigin() As String
        Get
            Return (m_DefaultCountryOrigin)
        End Get
        Set(ByVal Value As String)
            m_DefaultCountryOrigin = Value
        End Set
    End Property

    Public ReadOnly Property ImageFilename() As String
        Get
            Return (m_ImageFilename)
        End Get
    End Property

    Public ReadOnly Property UOMListCount() As Integer
        Get
            Return (m_UOMList.Count)
        End Get
    End Property

    ''' <summary>
    ''' Zero-based index into the loaded UOM list, in the order the query returned rows; an index
    ''' outside 0 to UOMListCount - 1 makes the ArrayList throw.
    ''' </summary>
    Default Public ReadOnly Property UOMListItem(ByVal i As Integer) As clsProductInfo_UOM
        Get
            Return (m_UOMList.Item(i))
        End Get
    End Property

    ''' <summary>
    ''' Linear scan that returns the zero-based position of the first unit equal to InUOM. The
    ''' counter is raised before each test, so the first entry gives 0; an empty list or no match
    ''' gives -1.
    ''' </summary>
    Public ReadOnly Property UOMListIndexOf(ByVal InUOM As String) As Integer
        Get
            Dim obj As clsProductInfo_UOM
            Dim i As Integer = -1
            Dim bFound As Boolean = False

            For Each obj In m_UOMList
                i = i + 1

                If obj.UOM = InUOM Then
                    bFound = True
                    Exit For
                End If
            Next

            If bFound = False Then i = -1
            Return (i)
        End Get
    End Property

    Public ReadOnly Property BarcodeListCount() As Integer
        Get
            Return (m_BarcodeList.Count)
        End Get
    End Property

    ''' <summary>
    ''' Zero-based, in the order of the barcode query's rows; an index outside 0 to BarcodeListCount
    ''' - 1 makes the ArrayList throw.
    ''' </summary>
    Public ReadOnly Property BarcodeList(ByVal i As Integer) As clsProductInfo_Barcode
        Get
            Return (m_BarcodeList.Item(i))
        End Get
    End Property

    ''' <summary>
    ''' Same scan as UOMListIndexOf, matching on barcode number and returning -1 when nothing
    ''' matches.
    ''' </summary>
    Public ReadOnly Property BarcodeListIndexOf(ByVal InBarcodeNo As String) As Integer
        Get
            Dim obj As clsProductInfo_Barcode
            Dim i As Integer = -1
            Dim bFound As Boolean = False

            For Each obj In m_BarcodeList
                i = i + 1

                If obj.BarcodeNo = InBarcodeNo Then
                    bFound = True
                    Exit For
                End If
            Next

            If bFound = False Then i = -1
            Return (i)
        End Get
    End Property

    Public ReadOnly Property PPQListCount() As Integer
        Get
            Return (m_PPQList.Count)
        End Get
    End Property

    ''' <summary>
    ''' An entry matches only when both its packing and its quantity equal the arguments, and the
    ''' quantities are compared as exact Double values. Returns the first matching position, or -1.
    ''' </summary>
    Public ReadOnly Property PPQListIndexOf(ByVal InPPQPacking As String, _
                                            ByVal InPPQQty As Double) As Integer

        Get
            Dim obj As clsProductInfo_PPQ
            Dim i As Integer = -1
            Dim bFound As Boolean = False

            For Each obj In m_PPQList
                i = i + 1

                If obj.PPQPacking = InPPQPacking And _
                    obj.PPQQty = InPPQQty Then

                    bFound = True
                    Exit For
                End If
            Next

            If bFound = False Then i = -1
            Return (i)
        End Get
    End Property

    ''' <summary>
    ''' Reflects only the last load; see m_RecordExists for when it is True.
    ''' </summary>
    Public ReadOnly Property RecordExists() As Boolean
        Get
            Return (m_RecordExists)
        End Get
    End Property

    Public Property QueryMode() As QueryMode_Enum
        Get
            Return (m_QueryMode)
        End Get
        Set(ByVal Value As QueryMode_Enum)
            m_QueryMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Converts a quantity in InUOM to the lowest unit using the loaded UOM list, so it needs a
    ''' load with the UOM bit set. For a unit with LUOMQty 24 and InQty 2.5 it returns 60. It
    ''' returns 0 when the list is empty or the unit is not in it; the multiplication is done in
    ''' Double and the result is stored back as Decimal.
    ''' </summary>
    Public Function CalcLowestUOMQty(ByVal InUOM As String, ByVal InQty As Decimal) As Decimal
        Dim obj As clsProductInfo_UOM
        Dim NewQty As Decimal = 0

        If m_UOMList.Count < 1 Then Exit Function

        For Each obj In m_UOMList
            If obj.UOM = InUOM Then
                NewQty = CDbl(InQty) * obj.LUOMQty
                Exit For
            End If
        Next

        Return (NewQty)
    End Function

    Public Function CalcPickUnit(ByVal InUOM As String, ByVal InQty As Decimal, _
                                 ByRef OutPickunitUOM As String, _
                                 ByRef OutPickunitQty As Decimal, _
                                 ByRef OutRemainderQty As Decimal) As Integer

        Call TestConnection(cmdX)

        cmdX.CommandType = CommandType.StoredProcedure
        cmdX.CommandText = "rf3_calc_pickunit"
        ' Clearing first is needed because this method adds all of its parameters on every call;
        ' without it they would pile up from one call to the next.
        cmdX.Parameters.Clear()
        cmdX.Parameters.Add(New SqlParameter("@client", m_Client))
        cmdX.Parameters.Add(New SqlParameter("@item_no", m_ItemNo))
        cmdX.Parameters.Add(New SqlParameter("@in_uom", InUOM))
        cmdX.Parameters.Add(New SqlParameter("@in_qty", InQty))
        cmdX.Parameters.Add(New SqlParameter("@pu_uom", SqlDbType.VarChar, 50))
        cmdX.Parameters("@pu_uom").Direction = ParameterDirection.Output
        cmdX.Parameters.Add(New SqlParameter("@pu_qty", SqlDbType.Decimal))
        cmdX.Parameters("@pu_qty").Direction = ParameterDirection.Output
        ' Precision 28 and scale 8 declare the decimal shape of the output, so results with up to
        ' eight decimal places come back.
        cmdX.Parameters("@pu_qty").Precision = 28
        cmdX.Parameters("@pu_qty").Scale = 8
        cmdX.Parameters.Add(New SqlParameter("@pu_rem_uom", SqlDbType.VarChar, 50))
        cmdX.Parameters("@pu_rem_uom").Direction = ParameterDirection.Output
        cmdX.Parameters.Add(New SqlParameter("@pu_rem_qty", SqlDbType.Decimal))
        cmdX.Parameters("@pu_rem_qty").Direction = ParameterDirection.Output
        cmdX.Parameters("@pu_rem_qty").Precision = 28
        cmdX.Parameters("@pu_rem_qty").Scale = 8
        cmdX.Parameters.Add(New SqlParameter("RETURN_VALUE", SqlDbType.Int))
        cmdX.Parameters("RETURN_VALUE").Direction = ParameterDirection.ReturnValue

        cmdX.ExecuteNonQuery()

        ' A NULL unit becomes "" through ToString.
        OutPickunitUOM = cmdX.Parameters("@pu_uom").Value.ToString

        Try
            ' A NULL quantity cannot be converted to Decimal, so it becomes 0; the remainder below
            ' likewise becomes 0 when its text is empty or not a number.
            OutPickunitQty = CType(cmdX.Parameters("@pu_qty").Value, Decimal)
        Catch ex As Exception
            OutPickunitQty = 0
        End Try

        Try
            OutRemainderQty = CDec(cmdX.Parameters("@pu_rem_qty").Value.ToString)
        Catch ex As Exception
            OutRemainderQty = 0
        End Try

        Return (CType(cmdX.Parameters("RETURN_VALUE").Value, Integer))
    End Function

    ''' <summary>
    ''' When the key matches the loaded product, the cached RecordExists is returned without a
    ''' query, and that value is False if the last load skipped ATTR. Otherwise rf3_check_product_id
    ''' runs, and a return value of 0 means the product exists.
    ''' </summary>
    Public Function ProductIdExist(ByVal InClient As String, ByVal InItemNo As String) As Boolean
        If InClient = m_Client And InItemNo = m_ItemNo Then Return (m_RecordExists)

        ' Commands are prepared lazily, so this check can run on an object that has never loaded a
        ' product.
        If cmd5.CommandText = "" Then
            Call InitCommandText()
        End If

        Call TestConnection(cmd5)

        cmd5.Parameters("@client").Value = InClient
        cmd5.Parameters("@item_no").Value = InItemNo

        cmd5.ExecuteNonQuery()

        Dim obj As Object = cmd5.Parameters("RETURN_VALUE").Value

        Return (IIf(obj = 0, True, False))
    End Function

    ''' <summary>
    ''' Same pattern as ProductIdExist, using rf3_check_product_sku; the shortcut compares InSKUNo
    ''' with the loaded item number, and only a return value of 0 gives True.
    ''' </summary>
    Public Function ProductSKUExist(ByVal InClient As String, ByVal InSKUNo As String) As Boolean
        If InClient = m_Client And InSKUNo = m_ItemNo Then Return (m_RecordExists)

        If cmd7.CommandText = "" Then
            Call InitCommandText()
        End If

        Call TestConnection(cmd7)

        cmd7.Parameters("@client").Value = InClient
        cmd7.Parameters("@sku_no").Value = InSKUNo

        cmd7.ExecuteNonQuery()

        Dim obj As Object = cmd7.Parameters("RETURN_VALUE").Value

        Return (IIf(obj = 0, True, False))
    End Function

    ''' <summary>
    ''' Same pattern using rf3_check_product_id_and_sku, except that any return value of 0 or more
    ''' counts as found and only negative values give False.
    ''' </summary>
    Public Function ProductIdSKUExist(ByVal InClient As String, ByVal InItemNo As String) As Boolean
        If InClient = m_Client And InItemNo = m_ItemNo Then Return (m_RecordExists)

        If cmd6.CommandText = "" Then
            Call InitCommandText()
        End If

        Call TestConnection(cmd6)

        cmd6.Parameters("@client").Value = InClient
        cmd6.Parameters("@item_no").Value = InItemNo

        cmd6.ExecuteNonQuery()

        Dim obj As Object = cmd6.Parameters("RETURN_VALUE").Value

        Return (IIf(obj >= 0, True, False))
    End Function

End Class
