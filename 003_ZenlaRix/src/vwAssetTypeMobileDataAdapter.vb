' Fills a typed vwAssetTypeMobileDataSet with eaMobileNewAssetType rows joined to eaAssetCategory,
' keeping only rows whose barcode and description contain two search strings, either all at once
' or one page at a time, and it can also count the same rows. Every fill overload ends in
' executePrivate, which builds SQL text from the shared filter and order strings, binds the two
' LIKE parameters and copies each reader row into the dataset. The search values persist in
' fillDataParameters, so the overloads without search arguments repeat the last search. The
' search-taking Fill and FillPage call Initialize first to reset per-call fields and pick up a
' transaction stored on the thread, and they call Cleanup afterwards to dispose the data store.
' Updates are refused.
Imports System.Data.Common
Imports System.Reflection
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils

Public Class vwAssetTypeMobileDataAdapter
    Implements System.Data.IDataAdapter, IvwAssetTypeMobileDataAdapter

    ''' <summary>
    ''' Target dataset of the fill in progress. Each Fill or FillPage entry sets it, and
    ''' executePrivate and AddRowEamobilenewassettype both write rows into it.
    ''' </summary>
    Private vwAssetTypeMobileSet As vwAssetTypeMobileDataSet


    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Passed to GetReadWriteConnection by every query. If it is left Nothing, Initialize fills it
    ''' from the thread's named data slot on the next search-taking Fill or FillPage.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)

            daCurrentTransaction = Value

        End Set
    End Property

    ''' <summary>
    ''' Pairs a sortable column with a direction. The constructors look up the alias-qualified
    ''' column text once, so GetOrderString can use OrderAttributeString directly.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            OrderAttributeName = attributeName
            OrderAttributeAscending = ascending
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
        ''' <summary>
        ''' Ascending is the default when no direction is given.
        ''' </summary>
        Public Sub New(ByVal attributeName As Attribute)
            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class
    ''' <summary>
    ''' filterCondition keeps the raw text set through Filter. filterString keeps the converted form
    ''' that is spliced into every WHERE clause.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' Rebuilt from Order on each Fill or FillPage, so a changed Order takes effect on the next
    ''' fill.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    ''' <summary>
    ''' Expected to hold OrderAttribute items. GetOrderString casts each item to that type in its
    ''' For Each loop, so any other item type fails there.
    ''' </summary>
    Public Property Order() As ArrayList
        Get
            Order = orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Joins the list into one ORDER BY clause. An item is left ascending when its own flag equals
    ''' AscendingOrder and gets DESC otherwise, so passing False inverts every direction. Example:
    ''' [NewCODuration ascending, AssetCategoryDescription descending] with True gives " ORDER BY
    ''' TM1.[NewCODuration],  T2.[AssetCategoryDescription] DESC". An empty list gives "", which
    ''' leaves the query without ORDER BY.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim result As String = ""
        Dim OrderDefinedPrev As String = ""
        If (ListOrder.Count > 0) Then
            OrderDefinedPrev = " ORDER BY "
        End If

        Dim CurrentOrder As OrderAttribute
        For Each CurrentOrder In ListOrder
            If (CurrentOrder.OrderAttributeAscending = AscendingOrder) Then
                result = result + OrderDefinedPrev + " " + CurrentOrder.OrderAttributeString
            Else
                result = result + OrderDefinedPrev + " " + CurrentOrder.OrderAttributeString + " DESC"
            End If
            ' Only the first item gets the ORDER BY prefix. Later items get a comma separator.
            OrderDefinedPrev = ", "
        Next
        Return result
    End Function

    Public Enum Attribute
        NewAssetTypeBarcode
        NewAssetTypeDescription
        NewCODuration
        AssetCategoryDescription
        MobileNewAssetTypeID
    End Enum
    ''' <summary>
    ''' Indexed by the Attribute enum, so both must keep the same order. The entries use the TM1 and
    ''' T2 aliases of the fill and count queries.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[NewAssetTypeBarcode]", "TM1.[NewAssetTypeDescription]", "TM1.[NewCODuration]", "T2.[AssetCategoryDescription]", "TM1.[MobileNewAssetTypeID]"}


    ''' <summary>
    ''' Fixed at Passthrough. The setter discards the value it is given.
    ''' </summary>
    Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' Fixed at Ignore. The setter discards the value it is given.
    ''' </summary>
    Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is returned on each read, so mappings added to it are not kept.
    ''' </summary>
    ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Builds no schema. It returns the tables already in the dataset and ignores schemaType. An
    ''' empty dataset gives a zero-length array, because the array bound is Count - 1.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return (dataTables)
    End Function

    ''' <summary>
    ''' The adapter only reads. Any Update call raises InvalidOperationException.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    ''' <summary>
    ''' Creates the two search parameters once, through the SqlClient factory, and caches them.
    ''' Callers always get the same array, so values they set on it are used by the Fill and
    ''' FillPage overloads that take no search strings.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim CurrentDbProviderFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim localParm As DbParameter
            localParm = CurrentDbProviderFactory.CreateParameter()
            localParm.ParameterName = "strAssetTypeName"
            localParm.DbType = DbType.String
            Dim localParm2 As DbParameter
            localParm2 = CurrentDbProviderFactory.CreateParameter()
            localParm2.ParameterName = "strAssetTypeDescription"
            localParm2.DbType = DbType.String
            fillDataParameters = New DbParameter() {localParm, localParm2}
        End If
        GetFillParameters = fillDataParameters

    End Function

    ''' <summary>
    ''' Index 0 holds the name and index 1 holds the description. These are the positions the
    ''' argument-less overloads read back.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = strAssetTypeName
        fillDataParameters(1).Value = strAssetTypeDescription
    End Sub

    ''' <summary>
    ''' Resets state and opens the connection before executePrivate runs. A maxRows of -1 makes
    ''' executePrivate load every matching row. The return value is 0, not a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwAssetTypeMobileDataSet, ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As Integer Implements IvwAssetTypeMobileDataAdapter.Fill
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        vwAssetTypeMobileSet = dataSet
        SetFillParameters(strAssetTypeName, strAssetTypeDescription)
        AV8strAsse = strAssetTypeName
        AV9strAsse = strAssetTypeDescription
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            executePrivate(0, -1)
        Finally
            ' Runs even when the query throws, so the data store is disposed either way.
            Cleanup()
        End Try
        Return (0)
    End Function 'Fill

    ''' <summary>
    ''' Same setup as Fill, but only rows from startRow (zero-based) up to maxRows are loaded. The
    ''' return value is also 0.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwAssetTypeMobileDataSet, ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetTypeMobileDataAdapter.FillPage
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        vwAssetTypeMobileSet = dataSet
        SetFillParameters(strAssetTypeName, strAssetTypeDescription)
        AV8strAsse = strAssetTypeName
        AV9strAsse = strAssetTypeDescription
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return (0)
    End Function 'FillPage

    ''' <summary>
    ''' Does not call Initialize, so only a Transaction set explicitly or found by an earlier fill
    ''' is used. The search values are still stored for later argument-less fills.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As Integer Implements IvwAssetTypeMobileDataAdapter.GetRecordCount
        Try
            SetFillParameters(strAssetTypeName, strAssetTypeDescription)
            Return (GetInternalRecordCount(strAssetTypeName, strAssetTypeDescription))
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Shares the join and the WHERE clause with executePrivate, so the count covers exactly the
    ''' rows that paging walks through. It needs no ORDER BY. executePrivate also calls it to limit
    ''' a page.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' Whatever Filter produced sits directly between WHERE and the two LIKE tests, so it has
        ' to form valid SQL in that position. A Nothing filterString concatenates as empty text.
        Dim sWhereString As String = (" WHERE " + filterString) + "  (TM1.[NewAssetTypeBarcode] like '%' + @strAssetTypeName + '%') AND (TM1.[NewAssetTypeDescription] like '%' + @strAssetTypeDescription + '%')"

        scmdbuf = "SELECT COUNT(*) FROM ([eaMobileNewAssetType] TM1 INNER JOIN [eaAssetCategory] T2 ON T2.[AssetCategoryID] = TM1.[AssetCategoryID])" + sWhereString + "  "
        cmeaMobileNewAssetTypeSelect1 = connDefault.GetCommand(scmdbuf, False)


        ' Parameters are added only when the command carries none, so a command that already has
        ' them does not get duplicates.
        If (cmeaMobileNewAssetTypeSelect1.IDbCommand.Parameters.Count = 0) Then
            cmeaMobileNewAssetTypeSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeName", DbType.String, 50))
            cmeaMobileNewAssetTypeSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 250))
        End If

        ' Trailing blanks are trimmed. StringUtil.PadRight is then called with the parameter sizes
        ' (50 and 250) and '%' as fill, and the SQL wraps each value in '%' again, so a match
        ' means "contains".
        lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeName), 50, "%")
        lV9strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeDescription), 250, "%")


        cmeaMobileNewAssetTypeSelect1.SetParameter(0, lV8strAsse)
        cmeaMobileNewAssetTypeSelect1.SetParameter(1, lV9strAsse)

        cmeaMobileNewAssetTypeSelect1.ErrorMask = cmeaMobileNewAssetTypeSelect1.ErrorMask Or ErrorMask.Database


        eaMobileNewAssetTypeSelect1 = cmeaMobileNewAssetTypeSelect1.FetchData()


        ' A NULL count is treated as 0.
        If eaMobileNewAssetTypeSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaMobileNewAssetTypeSelect1.GetInt32(0)
        End If
        'Close DataReader
        eaMobileNewAssetTypeSelect1.Close()
        Return (m_RecordCount)
    End Function

    ''' <summary>
    ''' A DataSet that is not a vwAssetTypeMobileDataSet receives the rows through a merge.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwAssetTypeMobileDataAdapter.Fill
        ' Typed datasets are filled directly. Any other DataSet gets a fresh typed one, and the
        ' rows arrive through Merge.
        vwAssetTypeMobileSet = TryCast(dataSet, vwAssetTypeMobileDataSet)
        If Not (vwAssetTypeMobileSet Is Nothing) Then
            Return (Fill(vwAssetTypeMobileSet))
        Else
            vwAssetTypeMobileSet = New vwAssetTypeMobileDataSet
            Fill(vwAssetTypeMobileSet)
            dataSet.Merge(vwAssetTypeMobileSet)
            Return (0)
        End If
    End Function

    ''' <summary>
    ''' Paging works the same way as the Fill overload above, including the merge into an untyped
    ''' DataSet.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetTypeMobileDataAdapter.FillPage
        vwAssetTypeMobileSet = TryCast(dataSet, vwAssetTypeMobileDataSet)
        If Not (vwAssetTypeMobileSet Is Nothing) Then
            Return (FillPage(vwAssetTypeMobileSet, startRow, maxRows))
        Else
            vwAssetTypeMobileSet = New vwAssetTypeMobileDataSet
            FillPage(vwAssetTypeMobileSet, startRow, maxRows)
            dataSet.Merge(vwAssetTypeMobileSet)
            Return (0)
        End If
    End Function

    ''' <summary>
    ''' Repeats the last stored search. ArgumentException means the parameters were never created,
    ''' neither by GetFillParameters nor by an earlier fill.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwAssetTypeMobileDataSet) As Integer Implements IvwAssetTypeMobileDataAdapter.Fill
        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString())
        Else
            Throw New ArgumentException
        End If
        Return (0)
    End Function 'Fill

    Public Overridable Function FillPage(ByVal dataSet As vwAssetTypeMobileDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetTypeMobileDataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString(), fillDataParameters(1).Value.ToString(), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return (0)
    End Function

    Private connDefault As ReadWriteConnection

    ''' <summary>
    ''' The count command and its reader, used only by GetInternalRecordCount.
    ''' </summary>
    Private cmeaMobileNewAssetTypeSelect1 As ReadWriteCommand
    Private eaMobileNewAssetTypeSelect1 As IDataReader

    ''' <summary>
    ''' The row-fetching command and its reader, used only by executePrivate.
    ''' </summary>
    Private cmeaMobileNewAssetTypeSelect2 As ReadWriteCommand
    Private eaMobileNewAssetTypeSelect2 As IDataReader


    Private roweaMobileNewAssetType As vwAssetTypeMobileDataSet.eaMobileNewAssetTypeRow

    Private m_RecordCount As Integer
    ''' <summary>
    ''' Rows left for the requested page after the count is checked. Zero ends executePrivate before
    ''' any query runs.
    ''' </summary>
    Private m_TopRowCount As Integer

    Private m_NewCODuration As Int32
    Private m_MobileNewAssetTypeID As Int64
    Private m_AssetCategoryID As Int64


    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String





    ''' <summary>
    ''' Null flags for the current reader row. They are passed with each column read, and the row
    ''' assignments turn them into DBNull.
    ''' </summary>
    Private m__NewAssetTypeBarcodeIsNull As Boolean
    Private m__NewAssetTypeDescriptionIsNull As Boolean
    Private m__NewCODurationIsNull As Boolean
    Private m__AssetCategoryDescriptionIsNull As Boolean
    Private m__MobileNewAssetTypeIDIsNull As Boolean
    Private m__AssetCategoryIDIsNull As Boolean

    ''' <summary>
    ''' Raw search strings of the current fill, kept so executePrivate and its count query use the
    ''' same values.
    ''' </summary>
    Private AV8strAsse As String
    Private AV9strAsse As String

    Private lV8strAsse As String
    Private lV9strAsse As String

    Private m_NewAssetTypeBarcode As String
    Private m_NewAssetTypeDescription As String
    Private m_AssetCategoryDescription As String

    Private dsDefault As DataStore
    Private m_ResourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' Picks one of three query shapes. A negative maxRows reads every matching row. A startRow of
    ''' 0 uses a plain TOP maxRows. Otherwise a nested NOT IN query skips rows by
    ''' MobileNewAssetTypeID. Example: startRow 20 and maxRows 10 take the top 10 IDs among rows
    ''' whose IDs are not in the top 20 under the same orderString, which are rows 21–30.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = (" WHERE " + filterString) + "  (TM1.[NewAssetTypeBarcode] like '%' + @strAssetTypeName + '%') AND (TM1.[NewAssetTypeDescription] like '%' + @strAssetTypeDescription + '%')"

        'Select command
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & _
                     maxRows.ToString() & _
                     "  TM1.[NewAssetTypeBarcode], TM1.[NewAssetTypeDescription], TM1.[NewCODuration], T2.[AssetCategoryDescription], TM1.[MobileNewAssetTypeID], TM1.[AssetCategoryID] FROM ([eaMobileNewAssetType] TM1 INNER JOIN [eaAssetCategory] T2 ON T2.[AssetCategoryID] = TM1.[AssetCategoryID])" & _
                     m_WhereString & _
                     orderString
            Else
                ' m_WhereString was just built with WHERE and the LIKE tests, so it is never blank
                ' here, and the separator used is AND.
                If (m_WhereString.TrimEnd(" ".ToCharArray()) = "".TrimEnd(" ".ToCharArray())) Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                Dim iRecordCount As Integer = GetInternalRecordCount(AV8strAsse, AV9strAsse)

                ' Clamps the page to what exists. With 25 matching rows, startRow 20 and maxRows
                ' 10: 25 >= 30 fails and 25 >= 20 holds, so 5 rows remain. With startRow 30 the
                ' result is 0, and the Sub exits.
                m_TopRowCount = IIf(iRecordCount >= startRow + maxRows, maxRows, IIf(iRecordCount >= startRow, iRecordCount - startRow, 0))
                If m_TopRowCount = 0 Then
                    Exit Sub
                End If

                ' The innermost subquery and the middle subquery both repeat m_WhereString and
                ' orderString. The skipped set and the taken set come from the same filtered,
                ' ordered sequence, and the outer ORDER BY restores that order for the returned
                ' rows.
                scmdbuf = "SELECT TM1.[NewAssetTypeBarcode], TM1.[NewAssetTypeDescription], TM1.[NewCODuration], T2.[AssetCategoryDescription], TM1.[MobileNewAssetTypeID], TM1.[AssetCategoryID] FROM ([eaMobileNewAssetType] TM1 INNER JOIN [eaAssetCategory] T2 ON T2.[AssetCategoryID] = TM1.[AssetCategoryID])" + _
                 " WHERE TM1.[MobileNewAssetTypeID]" + _
                 " IN ( SELECT TOP " + _
                 maxRows.ToString() + _
                 " TM1.[MobileNewAssetTypeID]" + _
                 " " + _
                 " FROM ([eaMobileNewAssetType] TM1 INNER JOIN [eaAssetCategory] T2 ON T2.[AssetCategoryID] = TM1.[AssetCategoryID])" + _
                 m_WhereString + _
                 sWhereSep + _
                 "TM1.[MobileNewAssetTypeID]" + _
                 " NOT IN ( SELECT TOP " + _
                 startRow.ToString() + _
                 " TM1.[MobileNewAssetTypeID]" + _
                 " " + _
                 " FROM ([eaMobileNewAssetType] TM1 INNER JOIN [eaAssetCategory] T2 ON T2.[AssetCategoryID] = TM1.[AssetCategoryID])" + _
                 m_WhereString + _
                 orderString + _
                 ")" + _
                 orderString + _
                 ")" + _
                 orderString
            End If
        Else
            ' Unpaged form, used by Fill with maxRows -1.
            scmdbuf = _
            "SELECT TM1.[NewAssetTypeBarcode], TM1.[NewAssetTypeDescription], TM1.[NewCODuration], T2.[AssetCategoryDescription], TM1.[MobileNewAssetTypeID], TM1.[AssetCategoryID] FROM ([eaMobileNewAssetType] TM1 INNER JOIN [eaAssetCategory] T2 ON T2.[AssetCategoryID] = TM1.[AssetCategoryID])" + _
            m_WhereString + _
            orderString + _
            " "
        End If


        cmeaMobileNewAssetTypeSelect2 = connDefault.GetCommand(scmdbuf, False)

        If (cmeaMobileNewAssetTypeSelect2.IDbCommand.Parameters.Count = 0) Then
            cmeaMobileNewAssetTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeName", DbType.String, 50))
            cmeaMobileNewAssetTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 250))
        End If


        ' Recomputed from AV8strAsse and AV9strAsse here, because GetInternalRecordCount may
        ' already have overwritten these fields.
        lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(AV8strAsse), 50, "%")
        lV9strAsse = StringUtil.PadRight(StringUtil.RTrim(AV9strAsse), 250, "%")

        cmeaMobileNewAssetTypeSelect2.SetParameter(0, lV8strAsse)

        cmeaMobileNewAssetTypeSelect2.SetParameter(1, lV9strAsse)

        cmeaMobileNewAssetTypeSelect2.ErrorMask = cmeaMobileNewAssetTypeSelect2.ErrorMask Or ErrorMask.Database

        eaMobileNewAssetTypeSelect2 = cmeaMobileNewAssetTypeSelect2.FetchData()

        Dim nIdx As Integer = 0

        ' maxRows -1 never equals nIdx, so Fill reads the reader to its end. A page stops after
        ' maxRows rows. With maxRows 0 the loop never runs.
        While (cmeaMobileNewAssetTypeSelect2.HasMoreRows) AndAlso (nIdx <> maxRows)
            ' Column indexes 0 to 5 follow the SELECT list order.
            m_NewAssetTypeBarcode = dsDefault.Db.GetString(eaMobileNewAssetTypeSelect2, 0, m__NewAssetTypeBarcodeIsNull)
            m_NewAssetTypeDescription = dsDefault.Db.GetString(eaMobileNewAssetTypeSelect2, 1, m__NewAssetTypeDescriptionIsNull)
            m_NewCODuration = dsDefault.Db.GetInt32(eaMobileNewAssetTypeSelect2, 2, m__NewCODurationIsNull)
            m_AssetCategoryDescription = dsDefault.Db.GetString(eaMobileNewAssetTypeSelect2, 3, m__AssetCategoryDescriptionIsNull)
            m_MobileNewAssetTypeID = dsDefault.Db.GetInt64(eaMobileNewAssetTypeSelect2, 4, m__MobileNewAssetTypeIDIsNull)
            m_AssetCategoryID = dsDefault.Db.GetInt64(eaMobileNewAssetTypeSelect2, 5, m__AssetCategoryIDIsNull)
            m_AssetCategoryDescription = dsDefault.Db.GetString(eaMobileNewAssetTypeSelect2, 3, m__AssetCategoryDescriptionIsNull)

            ' Only five columns are copied into the dataset row. AssetCategoryID is read but is
            ' not stored in the row.
            roweaMobileNewAssetType = vwAssetTypeMobileSet.eaMobileNewAssetType.NeweaMobileNewAssetTypeRow

            roweaMobileNewAssetType.Item("NewAssetTypeBarcode") = IIf(m__NewAssetTypeBarcodeIsNull, Convert.DBNull, m_NewAssetTypeBarcode)
            roweaMobileNewAssetType.Item("NewAssetTypeDescription") = IIf(m__NewAssetTypeDescriptionIsNull, Convert.DBNull, m_NewAssetTypeDescription)
            roweaMobileNewAssetType.Item("NewCODuration") = IIf(m__NewCODurationIsNull, Convert.DBNull, m_NewCODuration)
            roweaMobileNewAssetType.Item("AssetCategoryDescription") = IIf(m__AssetCategoryDescriptionIsNull, Convert.DBNull, m_AssetCategoryDescription)
            roweaMobileNewAssetType.Item("MobileNewAssetTypeID") = IIf(m__MobileNewAssetTypeIDIsNull, Convert.DBNull, m_MobileNewAssetTypeID)

            ' Adds the row and marks it unchanged.
            AddRowEamobilenewassettype()

            nIdx = nIdx + 1
            ' HasMoreRows is refreshed from Read at the end of each pass, so the loop consumes the
            ' reader one row at a time.
            cmeaMobileNewAssetTypeSelect2.HasMoreRows = eaMobileNewAssetTypeSelect2.Read()
        End While
        eaMobileNewAssetTypeSelect2.Close()
        ' The Fill and FillPage callers call Cleanup again in their Finally blocks. Those blocks
        ' also cover the early Exit Sub above.
        Cleanup()
    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    Private Sub AddRowEamobilenewassettype()
        vwAssetTypeMobileSet.eaMobileNewAssetType.AddeaMobileNewAssetTypeRow(roweaMobileNewAssetType)
        ' AcceptChanges leaves loaded rows Unchanged instead of Added, so neither the dataset nor
        ' a later Merge treats them as pending inserts.
        roweaMobileNewAssetType.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The getter returns the raw text. The setter also stores the QueryHelper-converted form that
    ''' the WHERE clauses use.
    ''' </summary>
    Public Property Filter() As String Implements IvwAssetTypeMobileDataAdapter.Filter
        Get
            Filter = filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    Private fillDataParameters() As System.Data.Common.DbParameter

    Private Sub Init_order_Eamobilenewassettype()
        Order = New ArrayList
    End Sub
    ''' <summary>
    ''' Returns the same alias-qualified text used in ORDER BY. For example,
    ''' Attribute.AssetCategoryDescription gives "T2.[AssetCategoryDescription]".
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Builds a SQL Server data store from the configured connection string and the transaction
    ''' slot name. It starts with an empty Order, so queries have no ORDER BY until Order is set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Eamobilenewassettype()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' Resets every per-fill field so no values leak from an earlier call. It runs before the
    ''' connection is requested, so a transaction found here is the one used for the fill.
    ''' </summary>
    Private Sub Initialize()
        m_ResourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())


        AV8strAsse = ""
        AV9strAsse = ""
        scmdbuf = ""
        m_WhereString = ""
        lV8strAsse = ""
        lV9strAsse = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0


        m__NewAssetTypeBarcodeIsNull = False
        m_NewAssetTypeBarcode = ""
        m__NewAssetTypeDescriptionIsNull = False
        m_NewAssetTypeDescription = ""
        m__NewCODurationIsNull = False
        m_NewCODuration = 0
        m__AssetCategoryDescriptionIsNull = False
        m_AssetCategoryDescription = ""
        m__MobileNewAssetTypeIDIsNull = False
        m_MobileNewAssetTypeID = 0
        m__AssetCategoryIDIsNull = False
        m_AssetCategoryID = 0

        If Transaction Is Nothing Then
            'Try to find a transaction in thread local storage
            Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub
End Class
