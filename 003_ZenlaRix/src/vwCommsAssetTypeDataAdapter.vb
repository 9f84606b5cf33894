' Reads rows of the eaAssetType table into the eaAssetType table of a vwCommsAssetTypeDataSet,
' either all rows or one page, through both IDataAdapter and its own typed interface. Each Fill or
' FillPage resets per-call state in Initialize, takes a connection from the shared data store
' inside the current transaction, and builds ORDER BY text from the Order list. It then hands off
' to executePrivate, which assembles the SELECT from the Filter text and copies each fetched
' record into a new accepted row. Filter and Order must be set before filling, because the SQL is
' built from them at call time. Writing back is not supported: Update throws.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Resources
Imports System.Reflection
Imports System.Threading



Public Class vwCommsAssetTypeDataAdapter
    Implements IvwCommsAssetTypeDataAdapter
    Implements IDataAdapter

    ''' <summary>
    ''' Target typed dataset for the current fill; executePrivate and AddRowEaassettype add rows to
    ''' it, so it is assigned before any query runs.
    ''' </summary>
    Private vwCommsAssetTypeSet As vwCommsAssetTypeDataSet

    ''' <summary>
    ''' Transaction used when taking a connection; if left Nothing, Initialize fills it from the
    ''' thread's named data slot at the start of each fill.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Raw filter condition as given to Filter; filterString below is the derived SQL fragment that
    ''' every query appends after the table alias.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' List of OrderAttribute objects; GetOrderString casts each item to OrderAttribute, so any
    ''' other element type fails at fill time with an invalid cast.
    ''' </summary>
    Private orderArray As ArrayList

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the ORDER BY clause from ListOrder. An attribute whose ascending flag equals
    ''' AscendingOrder is emitted plain, otherwise with DESC, so passing False yields the exact
    ''' reverse order. For example, [AssetTypeName ascending, AssetCategoryID descending] with True
    ''' gives " ORDER BY  TM1.[AssetTypeName],  TM1.[AssetCategoryID] DESC". An empty list gives an
    ''' empty string, and a Nothing list throws when Count is read.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim ReturnValue As String = ""
        Dim sOrderSep As String = ""

        ' Add ORDER BY only if list order contains items
        If (ListOrder.Count > 0) Then
            sOrderSep = " ORDER BY "
        End If

        Dim attr As vwCommsAssetTypeDataAdapter.OrderAttribute
        For Each attr In ListOrder
            If attr.OrderAttributeAscending = AscendingOrder Then
                ReturnValue &= sOrderSep & " " & attr.OrderAttributeString
            Else
                ReturnValue &= sOrderSep & " " & attr.OrderAttributeString & " DESC"
            End If
            sOrderSep = ", "
        Next

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Fixed at Passthrough; the setter discards its value.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Fixed at Ignore; the setter discards its value.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a fresh empty collection on each read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection()
        End Get
    End Property

    ' Method used to support the .Net framework dataset wizard
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Reports the tables already in dataSet without changing their schema; schemaType is not
        ' consulted.
        Dim dt(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(dt, 0)
        Return dt
    End Function

    ' Method used to support the .Net framework dataset wizard
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' The adapter is read-only; any attempt to write back through IDataAdapter ends here.
        Throw New InvalidOperationException
    End Function

    Private fillDataParameters() As DbParameter

    ''' <summary>
    ''' Returns an empty parameter array, created on the first call and reused afterwards; the
    ''' queries take no parameters because the filter is embedded as SQL text.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim provider As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            fillDataParameters = New DbParameter() {}
        End If

        Return fillDataParameters
    End Function

    ''' <summary>
    ''' A typed dataset is filled directly. Any other DataSet is filled through a temporary typed
    ''' set whose contents are then merged in. Either way the result is 0, since the typed overload
    ''' also returns 0.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwCommsAssetTypeDataAdapter.Fill
        vwCommsAssetTypeSet = TryCast(dataSet, vwCommsAssetTypeDataSet)

        If Not (vwCommsAssetTypeSet Is Nothing) Then
            Return Fill(vwCommsAssetTypeSet)
        Else
            vwCommsAssetTypeSet = New vwCommsAssetTypeDataSet
            Fill(vwCommsAssetTypeSet)
            dataSet.Merge(vwCommsAssetTypeSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same routing as Fill, passing the page bounds through to the typed overload.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCommsAssetTypeDataAdapter.FillPage
        vwCommsAssetTypeSet = TryCast(dataSet, vwCommsAssetTypeDataSet)

        If Not (vwCommsAssetTypeSet Is Nothing) Then
            Return FillPage(vwCommsAssetTypeSet, startRow, maxRows)
        Else
            vwCommsAssetTypeSet = New vwCommsAssetTypeDataSet()
            FillPage(vwCommsAssetTypeSet, startRow, maxRows)
            dataSet.Merge(vwCommsAssetTypeSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Row being populated; replaced by a new row for every record fetched.
    ''' </summary>
    Private roweaAssetType As vwCommsAssetTypeDataSet.eaAssetTypeRow

    ''' <summary>
    ''' Loads every matching row: executePrivate gets maxRows -1, which selects without TOP and
    ''' never stops the read loop early. Cleanup runs in Finally, so the data store is disposed even
    ''' when the query throws.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwCommsAssetTypeDataSet) As Integer Implements IvwCommsAssetTypeDataAdapter.Fill
        Initialize()

        ' The connection is taken after Initialize so that a transaction picked up from the thread
        ' slot is used.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwCommsAssetTypeSet = dataSet

        roweaAssetType = vwCommsAssetTypeSet.eaAssetType.NeweaAssetTypeRow()

        ' Order strings are rebuilt here because Order may have changed since construction.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Loads up to maxRows rows that come after the first startRow rows in Order sequence. For
    ''' example, startRow 20 and maxRows 10 returns the 21st to 30th rows.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwCommsAssetTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCommsAssetTypeDataAdapter.FillPage
        Initialize()

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwCommsAssetTypeSet = dataSet

        roweaAssetType = vwCommsAssetTypeSet.eaAssetType.NeweaAssetTypeRow()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Counts rows that match the current Filter, disposing the data store afterwards.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IvwCommsAssetTypeDataAdapter.GetRecordCount
        Try
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try

    End Function

    ''' <summary>
    ''' Shares the connection and buffer fields with executePrivate, which calls it for paging
    ''' before the page query is built. It does not call Initialize itself.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim sJoin As String = ""

        ' sJoin is empty, so the count uses the same table and filter text as the row queries,
        ' keeping it consistent with the paging arithmetic.
        scmdbuf = "SELECT COUNT(*) FROM [eaAssetType] TM1" & sJoin & filterString & "  "

        cmeaAssetTypeSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmeaAssetTypeSelect1.ErrorMask = cmeaAssetTypeSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        eaAssetTypeSelect1 = cmeaAssetTypeSelect1.FetchData()
        ' A NULL count is treated as zero rows.
        If eaAssetTypeSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaAssetTypeSelect1.GetInt32(0)
        End If

        eaAssetTypeSelect1.Close()

        Return m_RecordCount
    End Function

    ''' <summary>
    ''' Per-row buffers follow: each column value and its IsNull flag are filled from the reader and
    ''' then copied into the row.
    ''' </summary>
    Private m_RecordCount As Integer
    Private m_TopRowCount As Integer
    Private m_AssetTypeCheckoutLength As Int32
    Private m_AssetCategoryID As Int64
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    Private m__AssetTypeNameIsNull As Boolean
    Private m__AssetTypeDescriptionIsNull As Boolean
    Private m__AssetCategoryIDIsNull As Boolean
    Private m__AssetTypeCheckoutLengthIsNull As Boolean
    Private m_AssetTypeName As String
    Private m_AssetTypeDescription As String

    Private dsDefault As Deklarit.Data.DataStore
    Private resManager As ResourceManager
    Private resourceManagerTables As ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaAssetTypeSelect1 As Deklarit.Data.ReadWriteCommand
    Private eaAssetTypeSelect1 As IDataReader
    Private cmeaAssetTypeSelect2 As Deklarit.Data.ReadWriteCommand
    Private eaAssetTypeSelect2 As IDataReader

    ''' <summary>
    ''' Builds and runs the SELECT for the requested window. A negative maxRows means all rows;
    ''' startRow 0 with maxRows set uses a plain TOP; otherwise a nested NOT IN query skips the
    ''' first startRow ids. Fill or FillPage must already have set the connection, dataset and order
    ''' strings.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = filterString & "  "

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  " _
                 & "TM1.[AssetTypeID], " _
                 & "TM1.[AssetTypeName], " _
                 & "TM1.[AssetTypeDescription], " _
                 & "TM1.[AssetCategoryID], " _
                 & "TM1.[AssetTypeCheckoutLength] " _
                 & "FROM [eaAssetType] TM1" _
                 & m_WhereString _
                 & orderString & ""

            Else
                ' The skip condition is appended after the filter text. With no filter (blank
                ' after trimming trailing spaces) it must open its own WHERE; otherwise it joins
                ' the filter with AND.
                If String.Compare(m_WhereString.TrimEnd(" ".ToCharArray), "".TrimEnd(" ".ToCharArray), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If

                Dim iRecordCount As Integer = Me.GetInternalRecordCount()
                ' Rows available for this page. With 25 matching rows, startRow 20 and maxRows 10:
                ' 25 < 30 but 25 >= 20, so the result is 5. With startRow 30 the result is 0 and
                ' no query is issued. Only the zero check uses this value; the query itself still
                ' asks for TOP maxRows.
                m_TopRowCount = CInt(IIf(iRecordCount >= (startRow + maxRows), maxRows, IIf(iRecordCount >= startRow, iRecordCount - startRow, 0)))
                If m_TopRowCount = 0 Then
                    Exit Sub
                End If
                ' The innermost query picks the first startRow ids in order, the middle query
                ' takes the next maxRows ids not among them, and the outer query fetches full
                ' columns for those ids and sorts them again. The filter and ORDER BY are applied
                ' at each level, so the skipped and taken sets follow the same sequence.
                scmdbuf = "SELECT " _
                 & "TM1.[AssetTypeID], " _
                 & "TM1.[AssetTypeName], " _
                 & "TM1.[AssetTypeDescription], " _
                 & "TM1.[AssetCategoryID], " _
                 & "TM1.[AssetTypeCheckoutLength] " _
                 & "FROM [eaAssetType] TM1" _
                 & " WHERE " _
                 & "TM1.[AssetTypeID] IN ( SELECT TOP " & maxRows.ToString & " " _
                 & "TM1.[AssetTypeID]  " _
                 & "FROM [eaAssetType] TM1" _
                 & m_WhereString _
                 & sWhereSep _
                 & "TM1.[AssetTypeID] NOT IN ( SELECT TOP " & startRow.ToString & " " _
                 & "TM1.[AssetTypeID]  " _
                 & "FROM [eaAssetType] TM1" _
                 & m_WhereString _
                 & orderString & ")" _
                 & orderString & ")" _
                 & orderString & ""
            End If
        Else
            ' Unbounded query used by Fill.
            scmdbuf = "SELECT " _
             & "TM1.[AssetTypeID], " _
             & "TM1.[AssetTypeName], " _
             & "TM1.[AssetTypeDescription], " _
             & "TM1.[AssetCategoryID], " _
             & "TM1.[AssetTypeCheckoutLength] " _
             & "FROM [eaAssetType] TM1" _
             & m_WhereString _
             & orderString & " "
        End If

        cmeaAssetTypeSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmeaAssetTypeSelect2.ErrorMask = cmeaAssetTypeSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        eaAssetTypeSelect2 = cmeaAssetTypeSelect2.FetchData()

        Dim RowNumber As Integer = 0

        ' Column values are read before the first Read call, so the first row must already be
        ' current after FetchData; each pass then advances with Read. RowNumber never equals -1,
        ' so an unbounded fill runs until the rows run out, while a page stops after maxRows rows.
        While cmeaAssetTypeSelect2.HasMoreRows AndAlso RowNumber <> maxRows
            ' Ordinals 1 to 4 follow the SELECT list order, after AssetTypeID at ordinal 0.
            m_AssetTypeName = dsDefault.Db.GetString(eaAssetTypeSelect2, 1, m__AssetTypeNameIsNull)
            m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetTypeSelect2, 2, m__AssetTypeDescriptionIsNull)
            m_AssetCategoryID = dsDefault.Db.GetInt64(eaAssetTypeSelect2, 3, m__AssetCategoryIDIsNull)
            m_AssetTypeCheckoutLength = dsDefault.Db.GetInt32(eaAssetTypeSelect2, 4, m__AssetTypeCheckoutLengthIsNull)


            roweaAssetType = vwCommsAssetTypeSet.eaAssetType.NeweaAssetTypeRow
            ' A column whose IsNull flag was set is stored as DBNull rather than as the empty or
            ' zero buffer value.
            roweaAssetType.Item("AssetTypeName") = IIf(m__AssetTypeNameIsNull, DBNull.Value, m_AssetTypeName)
            roweaAssetType.Item("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, DBNull.Value, m_AssetTypeDescription)
            roweaAssetType.Item("AssetCategoryID") = IIf(m__AssetCategoryIDIsNull, DBNull.Value, m_AssetCategoryID)
            roweaAssetType.Item("AssetTypeCheckoutLength") = IIf(m__AssetTypeCheckoutLengthIsNull, DBNull.Value, m_AssetTypeCheckoutLength)
            AddRowEaassettype()
            RowNumber = RowNumber + 1
            cmeaAssetTypeSelect2.HasMoreRows = eaAssetTypeSelect2.Read()
        End While

        eaAssetTypeSelect2.Close()

        ' Disposes the data store as soon as the rows are read; the callers also call Cleanup in
        ' their Finally blocks.
        Cleanup()

    End Sub

    ' Clean up the data store
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges marks each added row as Unchanged, so loaded rows are not seen as pending
    ''' inserts by later change tracking.
    ''' </summary>
    Private Sub AddRowEaassettype()
        vwCommsAssetTypeSet.eaAssetType.AddeaAssetTypeRow(roweaAssetType)
        roweaAssetType.AcceptChanges()
    End Sub


    ''' <summary>
    ''' Setting the filter derives filterString, which every query appends right after the table
    ''' alias, so it must be set before filling or counting.
    ''' </summary>
    Public Property Filter() As String Implements IvwCommsAssetTypeDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.GetFilterString(filterCondition)
            filterStringCond = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Eaassettype()
        Order = New ArrayList

    End Sub

    ''' <summary>
    ''' Values index attributeNames, so the enum and the array order must stay aligned; for example,
    ''' AssetCategoryID = 2 maps to "TM1.[AssetCategoryID]".
    ''' </summary>
    Public Enum Attribute As Integer
        AssetTypeName = 0
        AssetTypeDescription = 1
        AssetCategoryID = 2
        AssetTypeCheckoutLength = 3

    End Enum

    Private Shared attributeNames() As String = New String() {"TM1.[AssetTypeName]", "TM1.[AssetTypeDescription]", "TM1.[AssetCategoryID]", "TM1.[AssetTypeCheckoutLength]"}

    ''' <summary>
    ''' One sort key for Order; its SQL column text is resolved once at construction. A value
    ''' outside the enum range throws when the array is indexed.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As vwCommsAssetTypeDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As vwCommsAssetTypeDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        ''' <summary>
        ''' Defaults to ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As vwCommsAssetTypeDataAdapter.Attribute)
            Me.OrderAttributeName = orderAttributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    Public Shared Function GetAttributeName(ByVal attribute As vwCommsAssetTypeDataAdapter.Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function

    ''' <summary>
    ''' Resets the per-call buffers so values from an earlier fill do not carry into the next one.
    ''' Adopts a transaction stored in the thread's named data slot when none was set explicitly.
    ''' </summary>
    Private Sub Initialize()
        resManager = Global.Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New ResourceManager("Tables", Assembly.GetExecutingAssembly())

        scmdbuf = ""
        m_WhereString = ""


        m_RecordCount = 0

        sWhereSep = ""

        m_TopRowCount = 0
        m__AssetTypeNameIsNull = False
        m_AssetTypeName = ""
        m__AssetTypeDescriptionIsNull = False
        m_AssetTypeDescription = ""
        m__AssetCategoryIDIsNull = False
        m_AssetCategoryID = Nothing
        m__AssetTypeCheckoutLengthIsNull = False
        m_AssetTypeCheckoutLength = Nothing
        If (Me.Transaction Is Nothing) Then
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub


    ''' <summary>
    ''' Creates the data store once for the adapter's lifetime and starts with an empty Order, so
    ''' queries are unsorted until sort keys are added.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Eaassettype()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)


    End Sub

End Class 
