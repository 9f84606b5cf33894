' Reads assets that are checked out and not disposed, joined with their location, site,
' department, condition, type and category, into the eaAsset table of a
' vwMaintenanceOverdueDataSet, either whole or one page at a time, and counts the same set of
' rows. Fill and FillPage each reset the per-call fields in Initialize, take a connection from the
' DataStore using the current or thread-slot transaction, rebuild the ORDER BY text from Order,
' and then hand off to executePrivate. executePrivate builds the SQL, reads each record into
' fields and copies it into a new table row. Filter and Order are set before a fill and are
' combined with the fixed WHERE conditions. The command, reader, target set and current row live
' in fields rather than locals, so each call on an instance replaces the state of the previous
' one, and Update throws instead of writing.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Reflection
Public Class vwMaintenanceOverdueDataAdapter
	Inherits System.Object
	Implements System.Data.IDataAdapter, IvwMaintenanceOverdueDataAdapter

	''' <summary>
	''' Target typed set; assigned at the start of every Fill and FillPage and then used by
	''' executePrivate and AddRowEaasset.
	''' </summary>
	Private vwMaintenanceOverdueSet As vwMaintenanceOverdueDataSet

	Private daCurrentTransaction As System.Data.IDbTransaction

	''' <summary>
	''' Raw text given to Filter; filterString below holds the QueryHelper form that is placed into
	''' the WHERE clause.
	''' </summary>
	Private filterCondition As String

	Private filterString As String
	Private filterStringCond As String
	''' <summary>
	''' Both strings are recomputed from Order in the constructor and at the start of each fill, so
	''' they reflect Order as it stands when the fill begins.
	''' </summary>
	Private orderString As String
	Private reverseOrderString As String

	Private orderArray As ArrayList
    ''' <summary>
    ''' One sort key. Its SQL column expression is looked up in attributeNames when it is
    ''' constructed, so changing OrderAttributeName afterwards does not change OrderAttributeString.
    ''' </summary>
    Public Class OrderAttribute

        Public Sub New(ByVal attributeName As vwMaintenanceOverdueDataAdapter.Attribute, ByVal ascending As Boolean)
            OrderAttributeName = attributeName
            OrderAttributeAscending = ascending
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Same as the other constructor, with the sort direction defaulting to ascending.
        ''' </summary>
        Public Sub New(ByVal attributeName As vwMaintenanceOverdueDataAdapter.Attribute)
            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
        Public OrderAttributeName As vwMaintenanceOverdueDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

    End Class

	''' <summary>
	''' Created once as an empty array by GetFillParameters, because the fill queries take no
	''' parameters.
	''' </summary>
	Private fillDataParameters As DbParameter()

    ''' <summary>
    ''' Row under construction; executePrivate replaces it with a fresh row for each record it
    ''' reads.
    ''' </summary>
    Private roweaAsset As vwMaintenanceOverdueDataSet.eaAssetRow


	Private m_RecordCount As Integer

    Private m_TopRowCount As Integer

    ''' <summary>
    ''' The m_ fields hold the values of the current reader record. Each paired IsNull flag records
    ''' a database null, which is later written to the row as DBNull.
    ''' </summary>
    Private m_AssetID As Long
    Private m_LocationID As Long
    Private m_SiteID As Long
    Private m_DepartmentID As Long
    Private m_ConditionID As Long
    Private m_AssetTypeID As Long
    Private m_AssetCategoryID As Long
    Private scmdbuf As String

    Private m_WhereString As String
    Private sWhereSep As String
    Private m_AssetDueBackDate As DateTime

    Private m__AssetIDIsNull As Boolean

    Private m__AssetNoIsNull As Boolean

    Private m__AssetTypeDescriptionIsNull As Boolean

    Private m__SiteDescriptionIsNull As Boolean

    Private m__LocationDescriptionIsNull As Boolean

    Private m__ConditionDescriptionIsNull As Boolean

    Private m__DepartmentNameIsNull As Boolean

    Private m__AssetCategoryDescriptionIsNull As Boolean

    Private m__AssetIsCheckedOutIsNull As Boolean

    Private m_AssetIsCheckedOut As Boolean

    Private m__AssetDueBackDateIsNull As Boolean

    Private m__AssetIsDisposedIsNull As Boolean

    Private m_AssetIsDisposed As Boolean

    Private m__LocationIDIsNull As Boolean

    Private m__SiteIDIsNull As Boolean

    Private m__DepartmentIDIsNull As Boolean

    Private m__ConditionIDIsNull As Boolean

    Private m__AssetTypeIDIsNull As Boolean

    Private m__AssetCategoryIDIsNull As Boolean
    Private m_AssetNo As String
    Private m_AssetTypeDescription As String
    Private m_SiteDescription As String
    Private m_LocationDescription As String
    Private m_ConditionDescription As String
    Private m_DepartmentName As String
    Private m_AssetCategoryDescription As String
	''' <summary>
	''' Source of the connection. It is disposed by Cleanup after every fill or count.
	''' </summary>
	Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    Private connDefault As ReadWriteConnection

    Private cmeaAssetSelect1 As ReadWriteCommand

    Private eaAssetSelect1 As IDataReader

    Private cmeaAssetSelect2 As ReadWriteCommand

    Private eaAssetSelect2 As IDataReader

    ''' <summary>
    ''' Indexed by the numeric value of the Attribute enum, so its order must match that enum. For
    ''' example, Attribute.AssetDueBackDate is 9 and maps to "TM1.[AssetDueBackDate]". The aliases
    ''' TM1 and T2 to T7 are the ones used in the FROM clauses of every query here.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[AssetID]", "TM1.[AssetNo]", "T6.[AssetTypeDescription]", "T3.[SiteDescription]", "T2.[LocationDescription]", "T5.[ConditionDescription]", "T4.[DepartmentName]", "T7.[AssetCategoryDescription]", "TM1.[AssetIsCheckedOut]", "TM1.[AssetDueBackDate]", "TM1.[AssetIsDisposed]"}

	''' <summary>
	''' The order starts empty, so until Order is filled the unpaged Fill has no ORDER BY and FillPage sorts by AssetID.
	''' </summary>
	Public Sub New()
        MyBase.New()

        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        Init_order_Eaasset()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

	End Sub

	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As System.Data.IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	''' <summary>
	''' Joins the keys in list order. For example, with [AssetNo ascending, AssetDueBackDate
	''' descending] and AscendingOrder True, the result is " ORDER BY  TM1.[AssetNo],
	''' TM1.[AssetDueBackDate] DESC". Passing False flips every direction.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim orderString As String
        Dim orderComma As String
		Dim anOrderAttribute As OrderAttribute

		orderString = ""
		orderComma = ""
		' An empty list produces an empty result. FillPage then substitutes AssetID as the sort
		' key.
		If ListOrder.Count > 0 Then
			orderComma = " ORDER BY "
		End If

		For Each anOrderAttribute In ListOrder
			' A key is left bare when its own direction equals the requested one, and gets DESC
			' otherwise.
			If anOrderAttribute.OrderAttributeAscending = AscendingOrder Then
				orderString = orderString & orderComma & " " & anOrderAttribute.OrderAttributeString
			Else
				orderString = orderString & orderComma & " " & anOrderAttribute.OrderAttributeString & " DESC"
			End If

			orderComma = ", "
		Next

		Return orderString

	End Function

	''Property to handle the table mapping.
	''Only one table is returned for the given DataAdapter.  Therefore we do
	''not have a custom TableMappings collection for this XSDataAdapter
    #Region "Supress IDataAdapter"
    ''' <summary>
    ''' The setters here and in MissingSchemaAction discard the value, so the getters always return
    ''' the fixed actions.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As MissingMappingAction)

		End Set
	End Property

	Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As MissingSchemaAction)

		End Set
	End Property

	''' <summary>
	''' Returns a new, empty collection on each call; fills never consult mappings.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New DataTableMappingCollection
		End Get
	End Property

	''' <summary>
	''' Returns the tables already present in the set. schemaType is ignored and no schema is added.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim dataTables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(dataTables, 0)
		Return dataTables
	End Function

	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Update
		Throw New System.InvalidOperationException
    End Function
    #End Region

    #Region "Supress IDataAdapter"
    ''' <summary>
    ''' Lazily creates the empty parameter array once and returns that same array on every later
    ''' call.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			fillDataParameters = New DbParameter(-1) {}

		End If

		Return fillDataParameters
	End Function

	''' <summary>
	''' A dataset of another type gets a new typed set, filled and then merged into it.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwMaintenanceOverdueDataAdapter.Fill
		' A typed set is filled directly. Any other DataSet gets a fresh typed set, which is
		' filled and then merged in; that path returns 0, which is also what the typed Fill
		' returns.
		vwMaintenanceOverdueSet = TryCast(dataSet, vwMaintenanceOverdueDataSet)

		If Not (vwMaintenanceOverdueSet Is Nothing) Then
			Return Fill(vwMaintenanceOverdueSet)
		Else

            vwMaintenanceOverdueSet = New vwMaintenanceOverdueDataSet
			Fill(vwMaintenanceOverdueSet)
			dataSet.Merge(vwMaintenanceOverdueSet)
			Return 0
		End If

    End Function
    #End Region

    #Region "Supress IDataAdapter"
    ''' <summary>
    ''' Same dispatch as Fill(DataSet), but it pages the result through the typed FillPage.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMaintenanceOverdueDataAdapter.FillPage
		vwMaintenanceOverdueSet = TryCast(dataSet, vwMaintenanceOverdueDataSet)

		If Not (vwMaintenanceOverdueSet Is Nothing) Then
			Return FillPage(vwMaintenanceOverdueSet, startRow, maxRows)
		Else

            vwMaintenanceOverdueSet = New vwMaintenanceOverdueDataSet
			FillPage(vwMaintenanceOverdueSet, startRow, maxRows)
			dataSet.Merge(vwMaintenanceOverdueSet)
			Return 0
		End If

    End Function
    #End Region

    Public Overridable Function Fill(ByVal dataSet As vwMaintenanceOverdueDataSet) As Integer Implements IvwMaintenanceOverdueDataAdapter.Fill

        ' Must run before the connection is taken, because it may load Transaction from the thread
        ' data slot.
        Initialize()

        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        vwMaintenanceOverdueSet = dataSet
        roweaAsset = vwMaintenanceOverdueSet.eaAsset.NeweaAssetRow()

        ' Order is read again on every fill, so a change made to Order between calls takes effect.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        Try

            ' startRow 0 with maxRows -1 selects the unpaged query and lets the read loop consume
            ' every row.
            executePrivate(0, -1)

        Finally
            Cleanup()

        End Try

        Return 0

    End Function

	Public Overridable Function FillPage(ByVal dataSet As vwMaintenanceOverdueDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMaintenanceOverdueDataAdapter.FillPage
		Initialize()

        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)


        vwMaintenanceOverdueSet = dataSet
        roweaAsset = vwMaintenanceOverdueSet.eaAsset.NeweaAssetRow()


        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        Try

            executePrivate(startRow, maxRows)

        Finally
            Cleanup()

        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Initialize is not called here, so the count uses whatever Transaction currently holds.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IvwMaintenanceOverdueDataAdapter.GetRecordCount
        Try

            Return GetInternalRecordCount()

        Finally
            Cleanup()

        End Try

    End Function

    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' This count applies the Filter and the fixed checked-out and not-disposed conditions,
        ' with the alias TM1 of the fill queries.
        Dim m_WhereString As String = " WHERE " + filterString + "  (TM1.[AssetIsCheckedOut] = 1) AND (TM1.[AssetIsDisposed] = 0)"
        ' Uses the same inner joins as the fill queries, so an asset with no matching location,
        ' department, condition or type row is left out of both the count and the fills.
        scmdbuf = "SELECT COUNT(*) FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + "  "
        cmeaAssetSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmeaAssetSelect1.ErrorMask = cmeaAssetSelect1.ErrorMask Or Deklarit.Data.ErrorMask.SQL_MAXROW_2_AFFECTED

        eaAssetSelect1 = cmeaAssetSelect1.FetchData()

        ' A null count is read as 0.
        If eaAssetSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaAssetSelect1.GetInt32(0)
        End If

        eaAssetSelect1.Close()

        Return m_RecordCount


    End Function

    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)



        ' Rebuilt on every call and always begins with " WHERE ", with the filter placed in front
        ' of the fixed conditions.
        m_WhereString = " WHERE " + filterString + "  (TM1.[AssetIsCheckedOut] = 1) AND (TM1.[AssetIsDisposed] = 0)"

        Dim rowIndex As Integer

        'If we need to fetch a specific amount of rows,
        If maxRows >= 0 Then

            ' With no Order set, AssetID gives every page one stable ordering.
            If orderString = "" Then
                orderString = " ORDER BY  TM1.[AssetID]"
            End If


            ' The first page needs only a plain TOP maxRows over the ordered rows.
            If (startRow = 0) Then

                scmdbuf = "" + "SELECT TOP " + maxRows.ToString + "  " + "TM1.[AssetID], " + "TM1.[AssetNo], " + "T6.[AssetTypeDescription], " + "T3.[SiteDescription], " + "T2.[LocationDescription], " + "T5.[ConditionDescription], " + "T4.[DepartmentName], " + "T7.[AssetCategoryDescription], " + "TM1.[AssetIsCheckedOut], " + "TM1.[AssetDueBackDate], " + "TM1.[AssetIsDisposed], " + "TM1.[LocationID], " + "T2.[SiteID], " + "TM1.[DepartmentID], " + "TM1.[ConditionID], " + "TM1.[AssetTypeID], " + "T6.[AssetCategoryID] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + orderString + ""

            Else

                'Continuing a SELECT statement that has a WHERE clause already.
                If m_WhereString.TrimEnd(" ") = "".TrimEnd(" ") Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If

                'Number of rows to return
                Dim rowcount As Integer = GetInternalRecordCount()
                ' Clips the page to the rows that exist. With 25 rows, startRow 20 and maxRows 10,
                ' the first test fails (25 < 30) and the second gives 25 - 20 = 5. With only 15
                ' rows the result is 0, and the method returns without querying.
                m_TopRowCount = IIf(rowcount >= startRow + maxRows, maxRows, IIf(rowcount >= startRow, rowcount - startRow, 0))

                If m_TopRowCount = 0 Then
                    Return
                End If
                ' The innermost subquery takes the first startRow AssetIDs in the given order. The
                ' middle subquery excludes those IDs and keeps the next maxRows. The outer query
                ' fetches full rows for those IDs and orders them again. For example, startRow 20
                ' with maxRows 10 yields rows 21 to 30. This relies on AssetID being unique within
                ' the joined rows.
                scmdbuf = "" + "SELECT " + "TM1.[AssetID], " + "TM1.[AssetNo], " + "T6.[AssetTypeDescription], " + "T3.[SiteDescription], " + "T2.[LocationDescription], " + "T5.[ConditionDescription], " + "T4.[DepartmentName], " + "T7.[AssetCategoryDescription], " + "TM1.[AssetIsCheckedOut], " + "TM1.[AssetDueBackDate], " + "TM1.[AssetIsDisposed], " + "TM1.[LocationID], " + "T2.[SiteID], " + "TM1.[DepartmentID], " + "TM1.[ConditionID], " + "TM1.[AssetTypeID], " + "T6.[AssetCategoryID] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID]) WHERE TM1.[AssetID] IN ( SELECT TOP " + maxRows.ToString + " TM1.[AssetID] " + " FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + sWhereSep + "TM1.[AssetID] NOT IN ( SELECT TOP " + startRow.ToString + " TM1.[AssetID] " + " FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + orderString + ")" + orderString + ")" + orderString + ""

            End If
        Else
            ' Unpaged query with no TOP; it has an ORDER BY only when Order is non-empty.
            scmdbuf = "" + "SELECT " + "TM1.[AssetID], " + "TM1.[AssetNo], " + "T6.[AssetTypeDescription], " + "T3.[SiteDescription], " + "T2.[LocationDescription], " + "T5.[ConditionDescription], " + "T4.[DepartmentName], " + "T7.[AssetCategoryDescription], " + "TM1.[AssetIsCheckedOut], " + "TM1.[AssetDueBackDate], " + "TM1.[AssetIsDisposed], " + "TM1.[LocationID], " + "T2.[SiteID], " + "TM1.[DepartmentID], " + "TM1.[ConditionID], " + "TM1.[AssetTypeID], " + "T6.[AssetCategoryID] FROM (((((([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID]) INNER JOIN [eaSite] T3 ON T3.[SiteID] = T2.[SiteID]) INNER JOIN [xDepartment] T4 ON T4.[DepartmentID] = TM1.[DepartmentID]) INNER JOIN [eaCondition] T5 ON T5.[ConditionID] = TM1.[ConditionID]) INNER JOIN [eaAssetType] T6 ON T6.[AssetTypeID] = TM1.[AssetTypeID]) INNER JOIN [eaAssetCategory] T7 ON T7.[AssetCategoryID] = T6.[AssetCategoryID])" + m_WhereString + orderString + " "
        End If

        cmeaAssetSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmeaAssetSelect2.ErrorMask = cmeaAssetSelect2.ErrorMask Or Deklarit.Data.ErrorMask.SQL_MAXROW_2_AFFECTED

        eaAssetSelect2 = cmeaAssetSelect2.FetchData()

        rowIndex = 0
        ' Stops after maxRows rows. A maxRows of -1 is never reached, so every row is read.
        While cmeaAssetSelect2.HasMoreRows AndAlso rowIndex <> maxRows

            ' Reader ordinals follow the select-list order. Columns 11 to 16, the foreign keys,
            ' are read into fields but are never copied into the row.
            m_AssetID = Me.dsDefault.Db.GetInt64(eaAssetSelect2, 0, m__AssetIDIsNull)
            m_AssetNo = Me.dsDefault.Db.GetString(eaAssetSelect2, 1, m__AssetNoIsNull)
            m_AssetTypeDescription = Me.dsDefault.Db.GetString(eaAssetSelect2, 2, m__AssetTypeDescriptionIsNull)
            m_SiteDescription = Me.dsDefault.Db.GetString(eaAssetSelect2, 3, m__SiteDescriptionIsNull)
            m_LocationDescription = Me.dsDefault.Db.GetString(eaAssetSelect2, 4, m__LocationDescriptionIsNull)
            m_ConditionDescription = Me.dsDefault.Db.GetString(eaAssetSelect2, 5, m__ConditionDescriptionIsNull)
            m_DepartmentName = Me.dsDefault.Db.GetString(eaAssetSelect2, 6, m__DepartmentNameIsNull)
            m_AssetCategoryDescription = Me.dsDefault.Db.GetString(eaAssetSelect2, 7, m__AssetCategoryDescriptionIsNull)
            m_AssetIsCheckedOut = Me.dsDefault.Db.GetBoolean(eaAssetSelect2, 8, m__AssetIsCheckedOutIsNull)
            m_AssetDueBackDate = Me.dsDefault.Db.GetDateTime(eaAssetSelect2, 9, m__AssetDueBackDateIsNull)
            m_AssetIsDisposed = Me.dsDefault.Db.GetBoolean(eaAssetSelect2, 10, m__AssetIsDisposedIsNull)
            m_LocationID = Me.dsDefault.Db.GetInt64(eaAssetSelect2, 11, m__LocationIDIsNull)
            m_SiteID = Me.dsDefault.Db.GetInt64(eaAssetSelect2, 12, m__SiteIDIsNull)
            m_DepartmentID = Me.dsDefault.Db.GetInt64(eaAssetSelect2, 13, m__DepartmentIDIsNull)
            m_ConditionID = Me.dsDefault.Db.GetInt64(eaAssetSelect2, 14, m__ConditionIDIsNull)
            m_AssetTypeID = Me.dsDefault.Db.GetInt64(eaAssetSelect2, 15, m__AssetTypeIDIsNull)
            m_AssetCategoryID = Me.dsDefault.Db.GetInt64(eaAssetSelect2, 16, m__AssetCategoryIDIsNull)
            m_LocationDescription = Me.dsDefault.Db.GetString(eaAssetSelect2, 4, m__LocationDescriptionIsNull)
            m_SiteID = Me.dsDefault.Db.GetInt64(eaAssetSelect2, 12, m__SiteIDIsNull)
            m_SiteDescription = Me.dsDefault.Db.GetString(eaAssetSelect2, 3, m__SiteDescriptionIsNull)
            m_DepartmentName = Me.dsDefault.Db.GetString(eaAssetSelect2, 6, m__DepartmentNameIsNull)
            m_ConditionDescription = Me.dsDefault.Db.GetString(eaAssetSelect2, 5, m__ConditionDescriptionIsNull)
            m_AssetTypeDescription = Me.dsDefault.Db.GetString(eaAssetSelect2, 2, m__AssetTypeDescriptionIsNull)
            m_AssetCategoryID = Me.dsDefault.Db.GetInt64(eaAssetSelect2, 16, m__AssetCategoryIDIsNull)
            m_AssetCategoryDescription = Me.dsDefault.Db.GetString(eaAssetSelect2, 7, m__AssetCategoryDescriptionIsNull)


            ' A new row is created for every record. A null flag writes DBNull; otherwise the
            ' field value is written.
            roweaAsset = vwMaintenanceOverdueSet.eaAsset.NeweaAssetRow()
            roweaAsset.Item("AssetID") = IIf(Me.m__AssetIDIsNull, System.Convert.DBNull, Me.m_AssetID)
            roweaAsset.Item("AssetNo") = IIf(Me.m__AssetNoIsNull, System.Convert.DBNull, Me.m_AssetNo)
            roweaAsset.Item("AssetTypeDescription") = IIf(Me.m__AssetTypeDescriptionIsNull, System.Convert.DBNull, Me.m_AssetTypeDescription)
            roweaAsset.Item("SiteDescription") = IIf(Me.m__SiteDescriptionIsNull, System.Convert.DBNull, Me.m_SiteDescription)
            roweaAsset.Item("LocationDescription") = IIf(Me.m__LocationDescriptionIsNull, System.Convert.DBNull, Me.m_LocationDescription)
            roweaAsset.Item("ConditionDescription") = IIf(Me.m__ConditionDescriptionIsNull, System.Convert.DBNull, Me.m_ConditionDescription)
            roweaAsset.Item("DepartmentName") = IIf(Me.m__DepartmentNameIsNull, System.Convert.DBNull, Me.m_DepartmentName)
            roweaAsset.Item("AssetCategoryDescription") = IIf(Me.m__AssetCategoryDescriptionIsNull, System.Convert.DBNull, Me.m_AssetCategoryDescription)
            roweaAsset.Item("AssetIsCheckedOut") = IIf(Me.m__AssetIsCheckedOutIsNull, System.Convert.DBNull, Me.m_AssetIsCheckedOut)
            roweaAsset.Item("AssetDueBackDate") = IIf(Me.m__AssetDueBackDateIsNull, System.Convert.DBNull, Me.m_AssetDueBackDate)
            roweaAsset.Item("AssetIsDisposed") = IIf(Me.m__AssetIsDisposedIsNull, System.Convert.DBNull, Me.m_AssetIsDisposed)
            ' The row is added and accepted before the next record replaces roweaAsset.
            AddRowEaasset()
            rowIndex += 1
            cmeaAssetSelect2.HasMoreRows = eaAssetSelect2.Read()
        End While


        eaAssetSelect2.Close()
        ' Disposes the data store once reading ends. The Finally block in Fill and FillPage calls
        ' Cleanup again.
        Cleanup()

    End Sub


    Protected Sub Cleanup()
		dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges leaves each loaded row Unchanged, so the set holds no pending inserts after a
    ''' fill.
    ''' </summary>
    Private Sub AddRowEaasset()
        vwMaintenanceOverdueSet.eaAsset.AddeaAssetRow(roweaAsset)
        roweaAsset.AcceptChanges()
    End Sub

	Public Property Filter() As String Implements IvwMaintenanceOverdueDataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			' The converted filter is stored at once, so every later fill and count uses it.
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	''' <summary>
	''' Starts with no sort keys; callers add OrderAttribute items to Order.
	''' </summary>
	Private Sub Init_order_Eaasset()
		Order = New ArrayList()

	End Sub

	''' <summary>
	''' Each member's numeric value indexes attributeNames, so members must not be reordered or
	''' inserted without matching that array.
	''' </summary>
	Public Enum Attribute
		AssetID
		AssetNo
		AssetTypeDescription
		SiteDescription
		LocationDescription
		ConditionDescription
		DepartmentName
		AssetCategoryDescription
		AssetIsCheckedOut
		AssetDueBackDate
		AssetIsDisposed
	End Enum

    Public Shared Function GetAttributeName(ByVal anAttribute As Attribute) As String
        Return attributeNames(anAttribute)
    End Function

    ''' <summary>
    ''' Resets every per-call field, so values left over from an earlier fill cannot appear in new
    ''' rows.
    ''' </summary>
    Private Sub Initialize()

        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        scmdbuf = ""
        m_WhereString = ""

        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0

        m__AssetIDIsNull = False
        m_AssetID = 0

        m__AssetNoIsNull = False
        m_AssetNo = ""

        m__AssetTypeDescriptionIsNull = False
        m_AssetTypeDescription = ""

        m__SiteDescriptionIsNull = False
        m_SiteDescription = ""

        m__LocationDescriptionIsNull = False
        m_LocationDescription = ""

        m__ConditionDescriptionIsNull = False
        m_ConditionDescription = ""

        m__DepartmentNameIsNull = False
        m_DepartmentName = ""

        m__AssetCategoryDescriptionIsNull = False
        m_AssetCategoryDescription = ""

        m__AssetIsCheckedOutIsNull = False
        m_AssetIsCheckedOut = False

        m__AssetDueBackDateIsNull = False
        m_AssetDueBackDate = Nothing

        m__AssetIsDisposedIsNull = False
        m_AssetIsDisposed = False

        m__LocationIDIsNull = False
        m_LocationID = 0

        m__SiteIDIsNull = False
        m_SiteID = 0

        m__DepartmentIDIsNull = False
        m_DepartmentID = 0

        m__ConditionIDIsNull = False
        m_ConditionID = 0

        m__AssetTypeIDIsNull = False
        m_AssetTypeID = 0

        m__AssetCategoryIDIsNull = False
        m_AssetCategoryID = 0

        ' An explicitly set Transaction wins. Otherwise the one stored in the named thread slot is
        ' used, and that may be Nothing.
        If Transaction Is Nothing Then 
			Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
		End If
	End Sub

End Class
