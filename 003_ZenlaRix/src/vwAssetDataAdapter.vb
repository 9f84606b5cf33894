' Loads asset records joined to their location rows from SQL Server into the eaAsset table of a
' vwAssetDataSet. Rows are filtered by an asset-number pattern and a disposed flag, and can be
' sorted and paged. A typed Fill or FillPage resets state with Initialize, opens a connection,
' stores the parameters and rebuilds the ORDER BY text before executePrivate builds and runs the
' SELECT. executePrivate copies each reader row into the m_ fields and then into a new dataset
' row, and Cleanup disposes the data store afterwards. Calls on one instance share these fields,
' so Order, Filter and Transaction should be set before a fill starts.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Collections
Imports Deklarit.Data
Imports Deklarit.Utils

''' <summary>
''' Read-only adapter: the IDataAdapter members it must provide return fixed values or throw, and
''' the real work goes through the parameterised Fill, FillPage and GetRecordCount overloads.
''' </summary>
Public Class vwAssetDataAdapter
	Implements IDataAdapter
	Implements IvwAssetDataAdapter

    ''' <summary>
    ''' Ordinal positions here index attributeNames, so both lists must keep the same order. SiteID
    ''' maps to T2, the joined location table, and every other member maps to TM1.
    ''' </summary>
    Public Enum Attribute
        AssetID
        SiteID
        LocationID
        DepartmentID
        AssetSerialNo
        ConditionID
        AssetAdditionalInfo
        MaintenanceID
        AssetUserDefined1
        AssetUserDefined2
        AssetUserDefined3
        AssetNo
        AssetIsDisposed
        AssetUserDefined4
        AssetUserDefined5
        AssetUserDefined6
        AssetUserDefined7
        AssetUserDefined8
        AssetUserDefined9
        AssetUserDefined10
        AssetUserDefined11
        AssetUserDefined12
        AssetUserDefined13
        AssetUserDefined14
        AssetUserDefined15
        AssetTypeID
        AssetPicture
        AssetIsMaintained
        AssetDueBackDate
        AssetIsCheckedOut
    End Enum

    ''' <summary>
    ''' One sort key for Order; GetOrderString turns a list of these into ORDER BY text.
    ''' </summary>
    Public Class OrderAttribute
        ''' <summary>
        ''' Chooses which column to sort by; its ordinal also selects OrderAttributeString.
        ''' </summary>
        Public OrderAttributeName As Attribute
        ''' <summary>
        ''' Compared with the AscendingOrder argument of GetOrderString, so a key can be flipped to
        ''' produce the reverse order string.
        ''' </summary>
        Public OrderAttributeAscending As Boolean
        ''' <summary>
        ''' Qualified SQL column text resolved once in the constructor, for example
        ''' Attribute.AssetNo gives TM1.[AssetNo].
        ''' </summary>
        Public OrderAttributeString As String

        ''' <summary>
        ''' Resolves the column text through attributeNames by the enum ordinal.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
        End Sub
        ''' <summary>
        ''' Same as the two-argument form, with ascending order fixed to True.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
        End Sub
    End Class
    
	''' <summary>
	''' Creates the DataStore with the SQL Server 2005 handler, the configured connection string and
	''' the thread slot name used for ambient transactions. It then starts with an empty Order, so
	''' both order strings begin as empty text.
	''' </summary>
	Public Sub New()
		Me.dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		Init_order_Eaasset()
		Me.orderString = GetOrderString(Me.Order, True)
		Me.reverseOrderString = GetOrderString(Me.Order, False)
	End Sub

	''' <summary>
	''' Explicit transaction used when the connection is obtained. When it is left as Nothing,
	''' Initialize fills it from the thread's named data slot.
	''' </summary>
	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal value As System.Data.IDbTransaction)
			daCurrentTransaction = value
		End Set
	End Property

	''' <summary>
	''' Holds OrderAttribute items in priority order. GetOrderString casts every element to
	''' OrderAttribute, so any other type fails when the SQL text is built.
	''' </summary>
	Public Property Order() As System.Collections.ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal values As System.Collections.ArrayList)
			orderArray = values
		End Set
	End Property

	''' <summary>
	''' Builds ORDER BY text from the list. Keys whose ascending flag equals AscendingOrder get no
	''' suffix, and all others get DESC. Example: [AssetNo ascending, AssetID descending] with True
	''' gives " ORDER BY  TM1.[AssetNo],  TM1.[AssetID] DESC". With False it gives " ORDER BY
	''' TM1.[AssetNo] DESC,  TM1.[AssetID]".
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim csep As String = ""
		Dim ordBuf As String = ""
		Dim attr As vwAssetDataAdapter.OrderAttribute

		' An empty list returns an empty string, so the query then carries no ORDER BY clause.
		If ListOrder.Count > 0 Then
			ordBuf = " ORDER BY "
		End If

		For Each attr In ListOrder
			If attr.OrderAttributeAscending = AscendingOrder Then
				ordBuf = ordBuf & csep & " " & attr.OrderAttributeString
			Else
				ordBuf = ordBuf & csep & " " & attr.OrderAttributeString & " DESC"
			End If
			' The separator is empty for the first key only, so commas appear between keys and
			' never before the first.
			csep = ", "
		Next
		Return ordBuf
	End Function

    ''' <summary>
    ''' The getter always returns Passthrough, and assigned values are discarded.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' The getter always returns Ignore, and assigned values are discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Each read returns a new, empty collection, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Adds no schema and ignores schemaType. It only returns the tables the DataSet already holds,
    ''' as an array in collection order.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tbl(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tbl, 0)

        Return tbl
    End Function

    ''' <summary>
    ''' Writing back through the generic interface is refused with InvalidOperationException.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' use dedicated update method
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' Creates the two fill parameters once and caches them through the SqlClient provider factory.
    ''' Index 0 is the asset-number text and index 1 is the disposed flag, and the parameterless
    ''' Fill and FillPage overloads read them by these indexes.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim provider As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim param As DbParameter = Nothing
            param = provider.CreateParameter()
            param.ParameterName = "strAssetNo"
            param.DbType = System.Data.DbType.String
			Dim param1 As DbParameter = Nothing
            param1 = provider.CreateParameter()
            param1.ParameterName = "boolIsDisposed"
            param1.DbType = System.Data.DbType.Boolean

            ' The order of this array is the contract that SetFillParameters and the parameterless
            ' overloads depend on.
            fillDataParameters = New DbParameter() {param, param1}
        End If

        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Stores the latest arguments in the cached parameters, creating them first if needed, so a
    ''' later Fill(dataSet) can repeat the same query.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        ' Index 0 holds the asset-number text and index 1 holds the flag, as created in
        ' GetFillParameters.
        fillDataParameters(0).Value = strAssetNo
        fillDataParameters(1).Value = boolIsDisposed
    End Sub

    ''' <summary>
    ''' Unpaged typed fill. Passing startRow 0 and maxRows -1 to executePrivate means no TOP clause
    ''' and no row limit.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwAssetDataSet, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer Implements IvwAssetDataAdapter.Fill
        ' Initialize runs first because it clears the state left by the previous call and may pick
        ' up the thread transaction used on the next line.
        Initialize()
        connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.vwAssetSet = dataSet
        ' Keeps the arguments for the parameterless overloads; the AV fields below are what
        ' executePrivate actually binds.
        SetFillParameters(strAssetNo, boolIsDisposed)

        ' convert input parameters
        Me.AV8strAsse = strAssetNo
        Me.AV9boolIsD = boolIsDisposed

        ' Order may have changed since construction, so both order strings are rebuilt from it on
        ' every fill.
        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)
        ' Cleanup runs even if the query throws.
        Try
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try

        ' Always returns 0, whatever number of rows was loaded.
        Return 0
    End Function

    ''' <summary>
    ''' Paged typed fill: startRow rows are skipped and at most maxRows rows are loaded. A negative
    ''' maxRows loads everything, just as Fill does.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwAssetDataSet, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetDataAdapter.FillPage
        Initialize()
        connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.vwAssetSet = dataSet
        SetFillParameters(strAssetNo, boolIsDisposed)

        ' convert input parameters
        Me.AV8strAsse = strAssetNo
        Me.AV9boolIsD = boolIsDisposed

        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)
        Try
            ' executePrivate reads AV8strAsse and AV9boolIsD, which must be assigned before this
            ' call.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Counts matching rows without filling a dataset. It does not call Initialize, so it uses
    ''' whatever Transaction is set at that moment.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer Implements IvwAssetDataAdapter.GetRecordCount
        Try
            SetFillParameters(strAssetNo, boolIsDisposed)
            ' Cleanup in the Finally block disposes the data store after the count.
            Return GetInternalRecordCount(strAssetNo, boolIsDisposed)
        Finally
            Cleanup()
        End Try

    End Function

    ''' <summary>
    ''' Runs SELECT COUNT(*) over the same join and the same two parameter conditions as
    ''' executePrivate. It leaves out filterString, so the count reflects only the asset-number and
    ''' disposed conditions.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Integer

        connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

		' convert parameters and constants
        Dim strsCondAttr As String
        ' The pattern places a wildcard on both sides of the parameter, so the value is matched
        ' anywhere within AssetNo.
        strsCondAttr = " WHERE (T1.[AssetNo] like '%' + @strAssetNo + '%') AND (T1.[AssetIsDisposed] = @boolIsDisposed)"

		' The INNER JOIN means only assets whose LocationID matches an eaLocation row are counted.
		Me.scmdbuf = "SELECT COUNT(*) FROM ([eaAsset] T1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = T1.[LocationID])" & strsCondAttr & "  "

        ' The DataStore wrapper returns a command object for this SQL text on the current
        ' connection.
        Me.cmeaAssetSelect1 = connDefault.GetCommand(Me.scmdbuf, False)
		' convert input parameters
		If (Me.cmeaAssetSelect1.IDbCommand.Parameters.Count = 0) Then
			' Parameters are added only when the command has none yet. A command that already has
			' them just gets new values, always in the order @strAssetNo then @boolIsDisposed.
			Me.cmeaAssetSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
			Me.cmeaAssetSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
		End If

        ' The value is right-trimmed and passed to StringUtil.PadRight with a width of 50 and '%',
        ' which matches the size 50 declared for @strAssetNo.
        Me.lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")

        Me.cmeaAssetSelect1.SetParameter(0, Me.lV8strAsse)

        Me.cmeaAssetSelect1.SetParameter(1, boolIsDisposed)

		' NotFound is added to the command's error mask before the data is fetched.
		Me.cmeaAssetSelect1.ErrorMask = Me.cmeaAssetSelect1.ErrorMask Or ErrorMask.NotFound
		Me.eaAssetSelect1 = Me.cmeaAssetSelect1.FetchData()
		' Assign output parameters
        If eaAssetSelect1.IsDBNull(0) Then
            ' A DBNull in the count column is reported as 0.
            Me.m_RecordCount = 0
        Else
            ' The count is read as a 32-bit integer from column 0.
            Me.m_RecordCount = Me.eaAssetSelect1.GetInt32(0)
        End If
		' The reader is closed before returning, so the connection is free for the row query that
		' executePrivate runs next.
		Me.eaAssetSelect1.Close()

		Return Me.m_RecordCount

    End Function

    ''' <summary>
    ''' Generic fill. A vwAssetDataSet goes straight to the typed parameterless Fill. Any other
    ''' DataSet is filled through a temporary vwAssetDataSet that is then merged in.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwAssetDataAdapter.Fill
        ' check if parameter dataSet is vwAssetDataSet type
        Me.vwAssetSet = TryCast(dataSet, vwAssetDataSet)
        ' TryCast gives Nothing instead of throwing when the DataSet is not the typed kind.
        If Not Me.vwAssetSet Is Nothing Then
            ' call typed Fill method
            Return Fill(Me.vwAssetSet)
        Else
            ' The caller's DataSet receives eaAsset data only through Merge, so its own tables and
            ' schema decide how the merged rows fit.
            Me.vwAssetSet = New vwAssetDataSet()
            Fill(Me.vwAssetSet)
            ' Merge copies the rows, and the method returns 0 in this branch.
            dataSet.Merge(Me.vwAssetSet)
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Paged counterpart of Fill(DataSet), using the same typed-or-merge branching.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetDataAdapter.FillPage
        ' check if parameter dataSet is vwAssetDataSet type
        Me.vwAssetSet = TryCast(dataSet, vwAssetDataSet)
        If Not Me.vwAssetSet Is Nothing Then
            ' call typed Fill method
            Return FillPage(Me.vwAssetSet, startRow, maxRows)
        Else
            ' A temporary typed set is filled and then merged into the caller's DataSet.
            Me.vwAssetSet = New vwAssetDataSet()
            FillPage(Me.vwAssetSet, startRow, maxRows)
            dataSet.Merge(vwAssetSet)
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Repeats the last parameterised query using the values cached in fillDataParameters.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwAssetDataSet) As Integer Implements IvwAssetDataAdapter.Fill

        ' Throws ArgumentException when neither SetFillParameters nor GetFillParameters has
        ' created the parameters.
        If Not (fillDataParameters Is Nothing) Then
            ' The flag goes through ToString and Boolean.Parse, so it must hold a value that
            ' formats as True or False.
            Fill(dataSet, fillDataParameters(0).Value.ToString(), Boolean.Parse(fillDataParameters(1).Value.ToString()))

        Else
            Throw New ArgumentException()
        End If
        Return 0

    End Function

    ''' <summary>
    ''' Paged form of the parameterless Fill, with the same cached-parameter requirement.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwAssetDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetDataAdapter.FillPage

        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString(), Boolean.Parse(fillDataParameters(1).Value.ToString()), startRow, maxRows)

        Else
            Throw New ArgumentException()
        End If
        Return 0

    End Function

	
    ''' <summary>
    ''' Builds one of three SELECTs, binds the two parameters and appends one row per record.
    ''' maxRows below 0 means unlimited. maxRows 0 or more with startRow 0 uses a plain TOP.
    ''' Otherwise it pages with nested TOP and NOT IN subqueries.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)


        ' convert parameters and constants
        Dim whereString As String = " WHERE " & Me.filterString & "  (TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (TM1.[AssetIsDisposed] = @boolIsDisposed)"
        ' filterString is placed directly after WHERE and before the fixed conditions, so any
        ' separator it needs must come from QueryHelper.AddFilterString.
        Me.m_WhereString = whereString

        ' Only a non-negative maxRows limits the result size.
        If maxRows >= 0 Then
            ' The first page needs no skipping, so a single TOP maxRows query is enough.
            If startRow = 0 Then
                ' Example: maxRows 10 yields SELECT TOP 10 plus the join, the where text and
                ' orderString. When maxRows is 0 the query asks for no rows and the read loop
                ' below stops at once.
                Me.scmdbuf = ("SELECT TOP " + maxRows.ToString() + "  TM1.[AssetID], T2.[SiteID], TM1.[LocationID], TM1.[DepartmentID], TM1.[AssetSerialNo], TM1.[ConditionID], TM1.[AssetAdditionalInfo], TM1.[MaintenanceID], TM1.[AssetUserDefined1], TM1.[AssetUserDefined2], TM1.[AssetUserDefined3], TM1.[AssetNo], TM1.[AssetIsDisposed], TM1.[AssetUserDefined4], TM1.[AssetUserDefined5], TM1.[AssetUserDefined6], TM1.[AssetUserDefined7], TM1.[AssetUserDefined8], TM1.[AssetUserDefined9], TM1.[AssetUserDefined10], TM1.[AssetUserDefined11], TM1.[AssetUserDefined12], TM1.[AssetUserDefined13], TM1.[AssetUserDefined14], TM1.[AssetUserDefined15], TM1.[AssetTypeID], TM1.[AssetIsMaintained], TM1.[AssetDueBackDate], TM1.[AssetIsCheckedOut], TM1.[AssetPicture] FROM ([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID])" + m_WhereString + Me.orderString)
            Else
                ' " WHERE " is chosen only for a blank where text. whereString always begins with
                ' " WHERE " here, so " AND " is the branch taken.
                If (Me.m_WhereString.TrimEnd(New Char() {CChar(" ")}) = "".TrimEnd(New Char() {CChar(" ")})) Then
                    Me.sWhereSep = " WHERE "
                Else
                    Me.sWhereSep = " AND "
                End If

                ' The total comes from the count query so that pages past the end can return
                ' without running the row query.
                Dim totalRecords As Integer = Me.GetInternalRecordCount(AV8strAsse, AV9boolIsD)

                ' Rows left for this page. Example: with total 25, startRow 20 and maxRows 10, 25
                ' is less than 30 but at least 20, giving 5. With total 15 and startRow 20 it
                ' gives 0.
                Me.m_TopRowCount = IIf(totalRecords >= startRow + maxRows, maxRows, IIf(totalRecords >= startRow, totalRecords - startRow, 0))

                ' Any nonzero count converts to True. The SQL below still uses TOP maxRows; this
                ' value only decides whether the query runs at all.
                If Me.m_TopRowCount Then

                    ' The innermost query takes the first startRow matching AssetIDs, the middle
                    ' query takes the next maxRows IDs not among them, and the outer query loads
                    ' those rows. Example: startRow 20 and maxRows 10 load ordered matches 21 to
                    ' 30. All three use orderString, and it is what defines which rows count as
                    ' first.
                    Me.scmdbuf = "SELECT TM1.[AssetID], T2.[SiteID], TM1.[LocationID], TM1.[DepartmentID], TM1.[AssetSerialNo], TM1.[ConditionID], TM1.[AssetAdditionalInfo], TM1.[MaintenanceID], TM1.[AssetUserDefined1], TM1.[AssetUserDefined2], TM1.[AssetUserDefined3], TM1.[AssetNo], TM1.[AssetIsDisposed], TM1.[AssetUserDefined4], TM1.[AssetUserDefined5], TM1.[AssetUserDefined6], TM1.[AssetUserDefined7], TM1.[AssetUserDefined8], TM1.[AssetUserDefined9], TM1.[AssetUserDefined10], TM1.[AssetUserDefined11], TM1.[AssetUserDefined12], TM1.[AssetUserDefined13], TM1.[AssetUserDefined14], TM1.[AssetUserDefined15], TM1.[AssetTypeID], TM1.[AssetIsMaintained], TM1.[AssetDueBackDate], TM1.[AssetIsCheckedOut], TM1.[AssetPicture] FROM ([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) WHERE TM1.[AssetID] IN ( SELECT TOP " + maxRows.ToString() + " TM1.[AssetID]  FROM ([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID])" + m_WhereString + Me.sWhereSep + "TM1.[AssetID] NOT IN ( SELECT TOP " + startRow.ToString() + " TM1.[AssetID]  FROM ([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID])" + m_WhereString + Me.orderString + ")" + Me.orderString + ")" + Me.orderString


                Else

                    ' When the page is empty, the method returns before any row query and before
                    ' its own Cleanup call. The caller's Finally block still runs Cleanup.
                    Return

                End If

            End If

        Else
            ' Unlimited query with the same columns, join, where text and order.
            Me.scmdbuf = "SELECT TM1.[AssetID], T2.[SiteID], TM1.[LocationID], TM1.[DepartmentID], TM1.[AssetSerialNo], TM1.[ConditionID], TM1.[AssetAdditionalInfo], TM1.[MaintenanceID], TM1.[AssetUserDefined1], TM1.[AssetUserDefined2], TM1.[AssetUserDefined3], TM1.[AssetNo], TM1.[AssetIsDisposed], TM1.[AssetUserDefined4], TM1.[AssetUserDefined5], TM1.[AssetUserDefined6], TM1.[AssetUserDefined7], TM1.[AssetUserDefined8], TM1.[AssetUserDefined9], TM1.[AssetUserDefined10], TM1.[AssetUserDefined11], TM1.[AssetUserDefined12], TM1.[AssetUserDefined13], TM1.[AssetUserDefined14], TM1.[AssetUserDefined15], TM1.[AssetTypeID], TM1.[AssetIsMaintained], TM1.[AssetDueBackDate], TM1.[AssetIsCheckedOut], TM1.[AssetPicture] FROM ([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID])" + m_WhereString + Me.orderString + " "

        End If

        ' The same parameter names appear in every variant, so one binding step below serves all
        ' three queries.
        Me.cmeaAssetSelect2 = connDefault.GetCommand(Me.scmdbuf, False)
        ' convert input parameters
        If (Me.cmeaAssetSelect2.IDbCommand.Parameters.Count = 0) Then
            ' As in the count query, parameters are added only to a command that has none yet.
            Me.cmeaAssetSelect2.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
            Me.cmeaAssetSelect2.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
        End If

        ' Built from AV8strAsse, the value stored by the calling Fill or FillPage, in the same way
        ' as in the count query.
        Me.lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(AV8strAsse), 50, "%")

        Me.cmeaAssetSelect2.SetParameter(0, Me.lV8strAsse)

        Me.cmeaAssetSelect2.SetParameter(1, AV9boolIsD)

        ' NotFound is added to the mask before the fetch, as in the count query.
        Me.cmeaAssetSelect2.ErrorMask = Me.cmeaAssetSelect2.ErrorMask Or ErrorMask.NotFound
        ' FetchData opens the reader, and the loop condition relies on the command's HasMoreRows.
        Me.eaAssetSelect2 = Me.cmeaAssetSelect2.FetchData()

        ' Counts the rows appended so far, so the loop can stop at maxRows.
        Dim recordCount As Integer = 0
        ' With maxRows -1 the count never equals it, so the loop reads until the reader is
        ' exhausted. With maxRows N it stops after N rows even if the server returns more.
        While (Me.cmeaAssetSelect2.HasMoreRows AndAlso recordCount <> maxRows)
            ' Assign output parameters
            Me.m_AssetID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 0, Me.m__AssetIDIsNull)
            ' Reader ordinals follow the SELECT column list, in which AssetPicture is last at 29.
            ' They do not follow the Attribute enum, where it is 26.
            Me.m_SiteID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 1, Me.m__SiteIDIsNull)
            Me.m_LocationID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 2, Me.m__LocationIDIsNull)
            Me.m_DepartmentID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 3, Me.m__DepartmentIDIsNull)
            Me.m_AssetSerialNo = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 4, Me.m__AssetSerialNoIsNull)
            Me.m_ConditionID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 5, Me.m__ConditionIDIsNull)
            Me.m_AssetAdditionalInfo = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 6, Me.m__AssetAdditionalInfoIsNull)
            Me.m_MaintenanceID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 7, Me.m__MaintenanceIDIsNull)
            Me.m_AssetUserDefined1 = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 8, Me.m__AssetUserDefined1IsNull)
            Me.m_AssetUserDefined2 = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 9, Me.m__AssetUserDefined2IsNull)
            Me.m_AssetUserDefined3 = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 10, Me.m__AssetUserDefined3IsNull)
            Me.m_AssetNo = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 11, Me.m__AssetNoIsNull)
            Me.m_AssetIsDisposed = Me.dsDefault.Db.GetBoolean(Me.eaAssetSelect2, 12, Me.m__AssetIsDisposedIsNull)
            Me.m_AssetUserDefined4 = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 13, Me.m__AssetUserDefined4IsNull)
            Me.m_AssetUserDefined5 = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 14, Me.m__AssetUserDefined5IsNull)
            Me.m_AssetUserDefined6 = Me.dsDefault.Db.GetString(Me.eaAssetSelect2, 15, Me.m__AssetUserDefined6IsNull)
            Me.m_AssetUserDefined7 = Me.dsDefault.Db.GetInt32(Me.eaAssetSelect2, 16, Me.m__AssetUserDefined7IsNull)
            Me.m_AssetUserDefined8 = Me.dsDefault.Db.GetInt32(Me.eaAssetSelect2, 17, Me.m__AssetUserDefined8IsNull)
            Me.m_AssetUserDefined9 = Me.dsDefault.Db.GetInt32(Me.eaAssetSelect2, 18, Me.m__AssetUserDefined9IsNull)
            Me.m_AssetUserDefined10 = Me.dsDefault.Db.GetInt32(Me.eaAssetSelect2, 19, Me.m__AssetUserDefined10IsNull)
            Me.m_AssetUserDefined11 = Me.dsDefault.Db.GetDateTime(Me.eaAssetSelect2, 20, Me.m__AssetUserDefined11IsNull)
            Me.m_AssetUserDefined12 = Me.dsDefault.Db.GetDateTime(Me.eaAssetSelect2, 21, Me.m__AssetUserDefined12IsNull)
            Me.m_AssetUserDefined13 = Me.dsDefault.Db.GetDateTime(Me.eaAssetSelect2, 22, Me.m__AssetUserDefined13IsNull)
            Me.m_AssetUserDefined14 = Me.dsDefault.Db.GetDateTime(Me.eaAssetSelect2, 23, Me.m__AssetUserDefined14IsNull)
            Me.m_AssetUserDefined15 = Me.dsDefault.Db.GetDateTime(Me.eaAssetSelect2, 24, Me.m__AssetUserDefined15IsNull)
            Me.m_AssetTypeID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 25, Me.m__AssetTypeIDIsNull)
            Me.m_AssetIsMaintained = Me.dsDefault.Db.GetBoolean(Me.eaAssetSelect2, 26, Me.m__AssetIsMaintainedIsNull)
            Me.m_AssetDueBackDate = Me.dsDefault.Db.GetDateTime(Me.eaAssetSelect2, 27, Me.m__AssetDueBackDateIsNull)
            Me.m_AssetIsCheckedOut = Me.dsDefault.Db.GetBoolean(Me.eaAssetSelect2, 28, Me.m__AssetIsCheckedOutIsNull)
            Me.m_AssetPicture = Me.dsDefault.Db.GetBinary(Me.eaAssetSelect2, 29, Me.m__AssetPictureIsNull)
            Me.m_SiteID = Me.dsDefault.Db.GetInt64(Me.eaAssetSelect2, 1, Me.m__SiteIDIsNull)

            ' A new row comes from the eaAsset table, and it is added to the table only in
            ' AddRowEaasset.
            roweaAsset = Me.vwAssetSet.eaAsset.NeweaAssetRow()

            ' Each column receives DBNull when its IsNull flag was set by the matching read, and
            ' the read value otherwise. IIf evaluates both branches before it chooses.
            roweaAsset("AssetID") = IIf(m__AssetIDIsNull, System.Convert.DBNull, m_AssetID)
            roweaAsset("SiteID") = IIf(m__SiteIDIsNull, System.Convert.DBNull, m_SiteID)
            roweaAsset("LocationID") = IIf(m__LocationIDIsNull, System.Convert.DBNull, m_LocationID)
            roweaAsset("DepartmentID") = IIf(m__DepartmentIDIsNull, System.Convert.DBNull, m_DepartmentID)
            roweaAsset("AssetSerialNo") = IIf(m__AssetSerialNoIsNull, System.Convert.DBNull, m_AssetSerialNo)
            roweaAsset("ConditionID") = IIf(m__ConditionIDIsNull, System.Convert.DBNull, m_ConditionID)
            roweaAsset("AssetAdditionalInfo") = IIf(m__AssetAdditionalInfoIsNull, System.Convert.DBNull, m_AssetAdditionalInfo)
            roweaAsset("MaintenanceID") = IIf(m__MaintenanceIDIsNull, System.Convert.DBNull, m_MaintenanceID)
            roweaAsset("AssetUserDefined1") = IIf(m__AssetUserDefined1IsNull, System.Convert.DBNull, m_AssetUserDefined1)
            roweaAsset("AssetUserDefined2") = IIf(m__AssetUserDefined2IsNull, System.Convert.DBNull, m_AssetUserDefined2)
            roweaAsset("AssetUserDefined3") = IIf(m__AssetUserDefined3IsNull, System.Convert.DBNull, m_AssetUserDefined3)
            roweaAsset("AssetNo") = IIf(m__AssetNoIsNull, System.Convert.DBNull, m_AssetNo)
            roweaAsset("AssetIsDisposed") = IIf(m__AssetIsDisposedIsNull, System.Convert.DBNull, m_AssetIsDisposed)
            roweaAsset("AssetUserDefined4") = IIf(m__AssetUserDefined4IsNull, System.Convert.DBNull, m_AssetUserDefined4)
            roweaAsset("AssetUserDefined5") = IIf(m__AssetUserDefined5IsNull, System.Convert.DBNull, m_AssetUserDefined5)
            roweaAsset("AssetUserDefined6") = IIf(m__AssetUserDefined6IsNull, System.Convert.DBNull, m_AssetUserDefined6)
            roweaAsset("AssetUserDefined7") = IIf(m__AssetUserDefined7IsNull, System.Convert.DBNull, m_AssetUserDefined7)
            roweaAsset("AssetUserDefined8") = IIf(m__AssetUserDefined8IsNull, System.Convert.DBNull, m_AssetUserDefined8)
            roweaAsset("AssetUserDefined9") = IIf(m__AssetUserDefined9IsNull, System.Convert.DBNull, m_AssetUserDefined9)
            roweaAsset("AssetUserDefined10") = IIf(m__AssetUserDefined10IsNull, System.Convert.DBNull, m_AssetUserDefined10)
            roweaAsset("AssetUserDefined11") = IIf(m__AssetUserDefined11IsNull, System.Convert.DBNull, m_AssetUserDefined11)
            roweaAsset("AssetUserDefined12") = IIf(m__AssetUserDefined12IsNull, System.Convert.DBNull, m_AssetUserDefined12)
            roweaAsset("AssetUserDefined13") = IIf(m__AssetUserDefined13IsNull, System.Convert.DBNull, m_AssetUserDefined13)
            roweaAsset("AssetUserDefined14") = IIf(m__AssetUserDefined14IsNull, System.Convert.DBNull, m_AssetUserDefined14)
            roweaAsset("AssetUserDefined15") = IIf(m__AssetUserDefined15IsNull, System.Convert.DBNull, m_AssetUserDefined15)
            roweaAsset("AssetTypeID") = IIf(m__AssetTypeIDIsNull, System.Convert.DBNull, m_AssetTypeID)
            roweaAsset("AssetPicture") = IIf(m__AssetPictureIsNull, System.Convert.DBNull, m_AssetPicture)
            roweaAsset("AssetIsMaintained") = IIf(m__AssetIsMaintainedIsNull, System.Convert.DBNull, m_AssetIsMaintained)
            roweaAsset("AssetDueBackDate") = IIf(m__AssetDueBackDateIsNull, System.Convert.DBNull, m_AssetDueBackDate)
            roweaAsset("AssetIsCheckedOut") = IIf(m__AssetIsCheckedOutIsNull, System.Convert.DBNull, m_AssetIsCheckedOut)
            ' Added only after every column is assigned.
            AddRowEaasset()
            recordCount = recordCount + 1

            ' HasMoreRows is refreshed from Read after each row, which moves the reader to the
            ' next record.
            Me.cmeaAssetSelect2.HasMoreRows = Me.eaAssetSelect2.Read()
        End While
        ' The reader is closed before Cleanup disposes the data store.
        Me.eaAssetSelect2.Close()
        'Deklarit Generation Console code start (Please do not remove or alter this line)

        'Deklarit Generation Console code end (Please do not remove or alter this line)


        Cleanup()

    End Sub ' executePrivate

	''' <summary>
	''' Disposes the DataStore created in the constructor. Fill, FillPage and GetRecordCount call
	''' this in Finally blocks, and executePrivate also calls it itself.
	''' </summary>
	Protected Sub Cleanup()
		Me.dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Appends the current row to the eaAsset table.
    ''' </summary>
    Private Sub AddRowEaasset()
		'Deklarit Generation Console code start (Please do not remove or alter this line)

		'Deklarit Generation Console code end (Please do not remove or alter this line)

		Me.vwAssetSet.eaAsset.AddeaAssetRow(roweaAsset)
		' AcceptChanges marks the loaded row as Unchanged, so it does not appear as an insert in
		' the dataset's pending changes.
		roweaAsset.AcceptChanges()


	End Sub

    ''' <summary>
    ''' Extra SQL condition for executePrivate. Setting it stores the raw text and keeps the
    ''' processed form in filterString, which is what the query uses.
    ''' </summary>
    Public Property Filter() As String Implements IvwAssetDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The count query never reads filterString, so it uses only the fixed conditions.
            Me.filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

	''' <summary>
	''' Called from the constructor so that Order is never Nothing when GetOrderString reads it.
	''' </summary>
	Private Sub Init_order_Eaasset()
        Me.Order = New ArrayList()
	End Sub

    ''' <summary>
    ''' Same ordinal lookup in attributeNames that OrderAttribute uses.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CType(attribute, Integer))
    End Function

    ''' <summary>
    ''' Resets the parameter, paging and per-column fields so values from the previous fill do not
    ''' carry over, then resolves the transaction.
    ''' </summary>
    Private Sub Initialize()
        Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		' The AV fields are cleared here and assigned again by the calling Fill or FillPage right
		' after this returns.
		Me.AV8strAsse = ""
		Me.AV9boolIsD = False
		Me.scmdbuf = ""
		Me.m_WhereString = ""
		Me.lV8strAsse = ""
		Me.m_RecordCount = 0
		Me.sWhereSep = ""
		Me.m_TopRowCount = 0
		Me.m__AssetIDIsNull = False
		Me.m_AssetID = 0
		Me.m__SiteIDIsNull = False
		Me.m_SiteID = 0
		Me.m__LocationIDIsNull = False
		Me.m_LocationID = 0
		Me.m__DepartmentIDIsNull = False
		Me.m_DepartmentID = 0
		Me.m__AssetSerialNoIsNull = False
		Me.m_AssetSerialNo = ""
		Me.m__ConditionIDIsNull = False
		Me.m_ConditionID = 0
		Me.m__AssetAdditionalInfoIsNull = False
		Me.m_AssetAdditionalInfo = ""
		Me.m__MaintenanceIDIsNull = False
		Me.m_MaintenanceID = 0
		Me.m__AssetUserDefined1IsNull = False
		Me.m_AssetUserDefined1 = ""
		Me.m__AssetUserDefined2IsNull = False
		Me.m_AssetUserDefined2 = ""
		Me.m__AssetUserDefined3IsNull = False
		Me.m_AssetUserDefined3 = ""
		Me.m__AssetNoIsNull = False
		Me.m_AssetNo = ""
		Me.m__AssetIsDisposedIsNull = False
		Me.m_AssetIsDisposed = False
		Me.m__AssetUserDefined4IsNull = False
		Me.m_AssetUserDefined4 = ""
		Me.m__AssetUserDefined5IsNull = False
		Me.m_AssetUserDefined5 = ""
		Me.m__AssetUserDefined6IsNull = False
		Me.m_AssetUserDefined6 = ""
		Me.m__AssetUserDefined7IsNull = False
		Me.m_AssetUserDefined7 = 0
		Me.m__AssetUserDefined8IsNull = False
		Me.m_AssetUserDefined8 = 0
		Me.m__AssetUserDefined9IsNull = False
		Me.m_AssetUserDefined9 = 0
		Me.m__AssetUserDefined10IsNull = False
		Me.m_AssetUserDefined10 = 0
		Me.m__AssetUserDefined11IsNull = False
		Me.m_AssetUserDefined11 = DateTime.MinValue
		Me.m__AssetUserDefined12IsNull = False
		Me.m_AssetUserDefined12 = DateTime.MinValue
		Me.m__AssetUserDefined13IsNull = False
		Me.m_AssetUserDefined13 = DateTime.MinValue
		Me.m__AssetUserDefined14IsNull = False
		Me.m_AssetUserDefined14 = DateTime.MinValue
		Me.m__AssetUserDefined15IsNull = False
		Me.m_AssetUserDefined15 = DateTime.MinValue
		Me.m__AssetTypeIDIsNull = False
		Me.m_AssetTypeID = 0
		Me.m__AssetIsMaintainedIsNull = False
		Me.m_AssetIsMaintained = False
		Me.m__AssetDueBackDateIsNull = False
		Me.m_AssetDueBackDate = DateTime.MinValue
		Me.m__AssetIsCheckedOutIsNull = False
		Me.m_AssetIsCheckedOut = False
		Me.m__AssetPictureIsNull = False
		' The picture buffer starts as a one-byte array, not Nothing, until a row is read.
		Me.m_AssetPicture = New Byte(0) {}

		' An explicitly set Transaction takes priority. Otherwise the transaction stored in the
		' thread's named slot, if any, is used for this and later calls.
		If Me.Transaction Is Nothing Then
			' The slot name is the same DeklaritTransaction.TransactionSlotName given to the
			' DataStore in the constructor.
			Me.Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If

	End Sub

    ''' <summary>
    ''' The target dataset for the current fill. The generic overloads may set it to a temporary set
    ''' that is later merged.
    ''' </summary>
    Private vwAssetSet As vwAssetDataSet
	Private daCurrentTransaction As System.Data.IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Lazily created. Index 0 is the asset-number text and index 1 is the disposed flag.
    ''' </summary>
    Private fillDataParameters As System.Data.Common.DbParameter()
	''' <summary>
	''' The row being filled in executePrivate and passed to AddRowEaasset through this field.
	''' </summary>
	Private roweaAsset As vwAssetDataSet.eaAssetRow
    Private m_RecordCount As Integer
    ''' <summary>
    ''' Rows left for the current page, computed in executePrivate from the record count.
    ''' </summary>
    Private m_TopRowCount As Integer
    Private m_AssetUserDefined7 As Integer
    Private m_AssetUserDefined8 As Integer
    Private m_AssetUserDefined9 As Integer
    Private m_AssetUserDefined10 As Integer
	Private m_AssetID As Long
    Private m_SiteID As Long
    Private m_LocationID As Long
    Private m_DepartmentID As Long
    Private m_ConditionID As Long
    Private m_MaintenanceID As Long
	Private m_AssetTypeID As Long
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    Private m_AssetUserDefined11 As DateTime
    Private m_AssetUserDefined12 As DateTime
    Private m_AssetUserDefined13 As DateTime
    Private m_AssetUserDefined14 As DateTime
    Private m_AssetUserDefined15 As DateTime
    Private m_AssetDueBackDate As DateTime
	Private AV9boolIsD As Boolean
    Private m__AssetIDIsNull As Boolean
    Private m__SiteIDIsNull As Boolean
    Private m__LocationIDIsNull As Boolean
    Private m__DepartmentIDIsNull As Boolean
    Private m__AssetSerialNoIsNull As Boolean
    Private m__ConditionIDIsNull As Boolean
    Private m__AssetAdditionalInfoIsNull As Boolean
    Private m__MaintenanceIDIsNull As Boolean
    Private m__AssetUserDefined1IsNull As Boolean
    Private m__AssetUserDefined2IsNull As Boolean
    Private m__AssetUserDefined3IsNull As Boolean
    Private m__AssetNoIsNull As Boolean
    Private m__AssetIsDisposedIsNull As Boolean
    Private m_AssetIsDisposed As Boolean
    Private m__AssetUserDefined4IsNull As Boolean
    Private m__AssetUserDefined5IsNull As Boolean
    Private m__AssetUserDefined6IsNull As Boolean
    Private m__AssetUserDefined7IsNull As Boolean
    Private m__AssetUserDefined8IsNull As Boolean
    Private m__AssetUserDefined9IsNull As Boolean
    Private m__AssetUserDefined10IsNull As Boolean
    Private m__AssetUserDefined11IsNull As Boolean
    Private m__AssetUserDefined12IsNull As Boolean
    Private m__AssetUserDefined13IsNull As Boolean
    Private m__AssetUserDefined14IsNull As Boolean
    Private m__AssetUserDefined15IsNull As Boolean
	Private m__AssetTypeIDIsNull As Boolean
    Private m__AssetIsMaintainedIsNull As Boolean
    Private m_AssetIsMaintained As Boolean
    Private m__AssetDueBackDateIsNull As Boolean
    Private m__AssetIsCheckedOutIsNull As Boolean
    Private m_AssetIsCheckedOut As Boolean
    Private m__AssetPictureIsNull As Boolean
    ''' <summary>
    ''' Raw asset-number argument saved by Fill or FillPage for executePrivate.
    ''' </summary>
    Private AV8strAsse As String
    Private lV8strAsse As String
    Private m_AssetSerialNo As String
    Private m_AssetAdditionalInfo As String
    Private m_AssetUserDefined1 As String
    Private m_AssetUserDefined2 As String
    Private m_AssetUserDefined3 As String
    Private m_AssetNo As String
    Private m_AssetUserDefined4 As String
    Private m_AssetUserDefined5 As String
    Private m_AssetUserDefined6 As String
    Private m_AssetPicture As Byte()
    ''' <summary>
    ''' Created once in the constructor and disposed by Cleanup after each public fill or count.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' Connection taken from the data store at the start of each fill or count, tied to the current
    ''' Transaction.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaAssetSelect1 As Deklarit.Data.ReadWriteCommand
    Private eaAssetSelect1 As System.Data.IDataReader
    Private cmeaAssetSelect2 As Deklarit.Data.ReadWriteCommand
    Private eaAssetSelect2 As System.Data.IDataReader
    ''' <summary>
    ''' SQL column text indexed by the Attribute ordinal. Its entries must stay in enum order, and
    ''' its aliases must match the TM1 and T2 aliases used in every query above.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"TM1.[AssetID]", "T2.[SiteID]", "TM1.[LocationID]", "TM1.[DepartmentID]", "TM1.[AssetSerialNo]", "TM1.[ConditionID]", "TM1.[AssetAdditionalInfo]", "TM1.[MaintenanceID]", "TM1.[AssetUserDefined1]", "TM1.[AssetUserDefined2]", "TM1.[AssetUserDefined3]", "TM1.[AssetNo]", "TM1.[AssetIsDisposed]", "TM1.[AssetUserDefined4]", "TM1.[AssetUserDefined5]", "TM1.[AssetUserDefined6]", "TM1.[AssetUserDefined7]", "TM1.[AssetUserDefined8]", "TM1.[AssetUserDefined9]", "TM1.[AssetUserDefined10]", "TM1.[AssetUserDefined11]", "TM1.[AssetUserDefined12]", "TM1.[AssetUserDefined13]", "TM1.[AssetUserDefined14]", "TM1.[AssetUserDefined15]", "TM1.[AssetTypeID]", "TM1.[AssetPicture]", "TM1.[AssetIsMaintained]", "TM1.[AssetDueBackDate]", "TM1.[AssetIsCheckedOut]"}

End Class ' vwAssetDataAdapter
