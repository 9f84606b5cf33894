' Loads the missing-stock rows recorded for one location into the eaMissingStock table of a
' vwMissingStockByLocationDataSet, joining each row to its asset, location, site, department,
' condition, asset type and asset category rows to pick up their descriptions and flags. Callers
' pick the location through Fill, FillPage or GetRecordCount, which store it in the intLocationID
' fill parameter. Fill and FillPage then run Initialize, open a connection from the shared
' DataStore, rebuild the ORDER BY text from Order and hand off to executePrivate, which builds the
' SQL, reads the rows and appends them. Filter and Order are instance state that persists between
' calls and shapes every query, while GetInternalRecordCount runs the same joins and WHERE as a
' COUNT so that a requested page can be bounded. The adapter only reads: Update throws.
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Collections
Imports System.Threading
Imports System.Resources
Imports System.Globalization
Imports System.Reflection
Imports System.Exception
Imports Deklarit.Utils
Imports Deklarit.Data

''' <summary>
''' Read-only adapter that satisfies IDataAdapter so the typed dataset can be filled through the
''' standard interface as well as through the location-specific overloads.
''' </summary>
Public Class vwMissingStockByLocationDataAdapter
    Implements IDataAdapter
    Implements IvwMissingStockByLocationDataAdapter

    ' private instance variables
    Private vwMissingStockByLocationSet As vwMissingStockByLocationDataSet
    ''' <summary>
    ''' Transaction handed to the DataStore when a connection is requested; if still Nothing when
    ''' Initialize runs, it is taken from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Raw filter text exactly as assigned through Filter, kept so the getter can return it
    ''' unchanged.
    ''' </summary>
    Private filterCondition As String
    ''' <summary>
    ''' Filter text as returned by QueryHelper.AddFilterString; it is inserted verbatim between
    ''' WHERE and the location condition in both the count and the select, and is Nothing, hence
    ''' empty when concatenated, until Filter is set.
    ''' </summary>
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' ORDER BY clause built from Order by GetOrderString; empty when Order has no items, in which
    ''' case no ORDER BY is emitted anywhere.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' List of OrderAttribute items backing Order; GetOrderString casts each item to
    ''' OrderAttribute, so any other type in the list fails the For Each with an
    ''' InvalidCastException.
    ''' </summary>
    Private orderArray As ArrayList
    ' parameters
    Private fillDataParameters() As DbParameter

    ' rule variables
    Private roweaMissingStock As vwMissingStockByLocationDataSet.eaMissingStockRow

    Private AV8intLoca As Integer

    Private m_RecordCount As Integer
    ''' <summary>
    ''' Number of rows the requested page can actually hold once the total count is known; zero
    ''' makes executePrivate return without querying.
    ''' </summary>
    Private m_TopRowCount As Integer
    Private m_MissingStockLocationID As Int32
    Private m_MissingStockID As Int64
    Private m_AssetID As Int64
    Private m_LocationID As Int64
    Private m_SiteID As Int64
    Private m_DepartmentID As Int64
    Private m_ConditionID As Int64
    Private m_AssetTypeID As Int64
    Private m_AssetCategoryID As Int64
    ''' <summary>
    ''' Text of the SQL command most recently built, reused by both the count query and the select.
    ''' </summary>
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    ''' <summary>
    ''' Null flags paired with each column value; when a flag is set the matching dataset column
    ''' receives DBNull instead of the value field.
    ''' </summary>
    Private m__MissingStockIDIsNull As Boolean
    Private m__AssetIDIsNull As Boolean
    Private m__AssetNoIsNull As Boolean
    Private m__MissingStockLocationIDIsNull As Boolean
    Private m__AssetTypeDescriptionIsNull As Boolean
    Private m__SiteDescriptionIsNull As Boolean
    Private m__LocationDescriptionIsNull As Boolean
    Private m__ConditionDescriptionIsNull As Boolean
    Private m__DepartmentNameIsNull As Boolean
    Private m__AssetCategoryDescriptionIsNull As Boolean
    Private m__AssetIsDisposedIsNull As Boolean
    Private m_AssetIsDisposed As Boolean
    Private m__AssetIsCheckedOutIsNull As Boolean
    Private m_AssetIsCheckedOut As Boolean
    Private m__LocationIDIsNull As Boolean
    Private m__SiteIDIsNull As Boolean
    Private m__DepartmentIDIsNull As Boolean
    Private m__ConditionIDIsNull As Boolean
    Private m__AssetTypeIDIsNull As Boolean
    Private m__AssetCategoryIDIsNull As Boolean
    ' rule variables
    Private m_AssetNo As String
    ''' <summary>
    ''' Description values read from the joined lookup tables, one per joined table.
    ''' </summary>
    Private m_AssetTypeDescription As String
    Private m_SiteDescription As String
    Private m_LocationDescription As String
    Private m_ConditionDescription As String
    Private m_DepartmentName As String
    Private m_AssetCategoryDescription As String


    ' store
    Private dsDefault As DataStore
    ' resource manager
    Private resourceManager As System.Resources.ResourceManager
    ''' <summary>
    ''' Built in Initialize over the "Tables" resources of the executing assembly on every fill.
    ''' </summary>
    Private resourceManagerTables As System.Resources.ResourceManager

    ' default connection
    Private connDefault As ReadWriteConnection

    ' select command for source Select1 in table eaMissingStock
    Private cmeaMissingStockSelect1 As ReadWriteCommand
    ''' <summary>
    ''' Reader for the COUNT query; it is closed as soon as the single value has been read.
    ''' </summary>
    Private eaMissingStockSelect1 As IDataReader

    ' select command for source Select2 in table eaMissingStock
    Private cmeaMissingStockSelect2 As ReadWriteCommand
    ''' <summary>
    ''' Reader for the row query; executePrivate walks it until rows run out or maxRows rows have
    ''' been added.
    ''' </summary>
    Private eaMissingStockSelect2 As IDataReader

    ' constant for attribute names
    Private Shared attributeNames() As String = {"TM1.[MissingStockID]", "TM1.[AssetID]", "T2.[AssetNo]", "TM1.[MissingStockLocationID]", "T7.[AssetTypeDescription]", "T4.[SiteDescription]", "T3.[LocationDescription]", "T6.[ConditionDescription]", "T5.[DepartmentName]", "T8.[AssetCategoryDescription]", "T2.[AssetIsDisposed]", "T2.[AssetIsCheckedOut]"}

    ' public enumeration for attributes
    Public Enum Attribute
        ''' <summary>
        ''' Values are used directly as indexes into attributeNames, so their order must stay
        ''' aligned with that array; for example SiteDescription is 5 and maps to
        ''' T4.[SiteDescription].
        ''' </summary>
        MissingStockID
        AssetID
        AssetNo
        MissingStockLocationID
        AssetTypeDescription
        SiteDescription
        LocationDescription
        ConditionDescription
        DepartmentName
        AssetCategoryDescription
        AssetIsDisposed
        AssetIsCheckedOut
    End Enum

    Public Sub New()
        ' The store targets SQL Server through System.Data.SqlClient with the configured
        ' connection string and the same slot name Initialize later uses to look up an ambient
        ' transaction.
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Order must exist before GetOrderString runs, because GetOrderString reads
        ' ListOrder.Count and would fail on Nothing; starting empty yields empty order strings.
        Init_order_Eamissingstock()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ' Transaction property
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            ' Fixed value; the setter below discards whatever is assigned.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            ' Fixed value; assignments are ignored in the same way.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on every read, so mappings added to it are not
            ' kept by the adapter.
            Return New DataTableMappingCollection()
        End Get
    End Property


    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        ' Returns the tables the dataset already has without adding or changing schema; for an
        ' empty dataset the array has length zero.
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function

    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        ' Writes are not supported; any attempt to save changes through this adapter throws.
        Throw New InvalidOperationException()
    End Function


    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        ' The parameter array is created once and cached, so every later call returns the same
        ' object and values written by SetFillParameters stay visible to the parameterless Fill
        ' overloads.
        If fillDataParameters Is Nothing Then

            Dim fillTypeParam As DbParameter
            fillTypeParam = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
            fillTypeParam.ParameterName = "intLocationID"
            fillTypeParam.DbType = DbType.Int32

            fillDataParameters = New DbParameter() {fillTypeParam}
        End If

        Return fillDataParameters
    End Function

    Private Sub SetFillParameters(ByVal intLocationID As Integer)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        ' The value stored here is what Fill(dataSet) and FillPage(dataSet, startRow, maxRows)
        ' later parse back when no location is passed.
        fillDataParameters(0).Value = intLocationID
    End Sub

    ''' <summary>
    ''' Fills every matching row: executePrivate is called with startRow 0 and maxRows -1, and since
    ''' the read loop stops only when the row count equals maxRows, -1 never stops it early. The
    ''' return value is always 0, not the number of rows read.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwMissingStockByLocationDataSet, ByVal intLocationID As Integer) As Integer Implements IvwMissingStockByLocationDataAdapter.Fill
        ' Initialize all class properties
        Initialize()

        ' required code for using default connection
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' assign the dataset
        vwMissingStockByLocationSet = dataSet

        ' Stored both as the public fill parameter and in AV8intLoca, which is the copy
        ' executePrivate actually binds to the query.
        SetFillParameters(intLocationID)
        AV8intLoca = intLocationID

        ' Rebuilt on every fill so changes made to Order since construction take effect.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            ' Cleanup sits in the Finally so the store is released even when the query or a row
            ' insert throws.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' startRow is the number of matching rows to skip and maxRows the most rows to return; both
    ''' are passed unchanged to executePrivate, and the return value is always 0.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwMissingStockByLocationDataSet, ByVal intLocationID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMissingStockByLocationDataAdapter.FillPage
        ' Initialize all class properties
        Initialize()

        ' required code for using default connection
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' assign the dataset
        vwMissingStockByLocationSet = dataSet

        SetFillParameters(intLocationID)
        AV8intLoca = intLocationID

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
    ''' Counts with the current Filter but does not call Initialize, so it uses whatever Transaction
    ''' the adapter already holds.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal intLocationID As Integer) As Integer Implements IvwMissingStockByLocationDataAdapter.GetRecordCount
        Try
            SetFillParameters(intLocationID)
            Return GetInternalRecordCount(intLocationID)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount(ByVal intLocationID As Integer) As Integer
        ' required code for using default connection
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' Same WHERE shape as executePrivate, so the count matches exactly the rows a full fill
        ' would return for this location and filter.
        Dim sWhereBand As String = " WHERE " & filterString & "  TM1.[MissingStockLocationID] = @intLocationID"
        scmdbuf = "SELECT COUNT(*) FROM ((((((([eaMissingStock] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaLocation] T3 ON T3.[LocationID] = T2.[LocationID]) INNER JOIN [eaSite] T4 ON T4.[SiteID] = T3.[SiteID]) INNER JOIN [xDepartment] T5 ON T5.[DepartmentID] = T2.[DepartmentID]) INNER JOIN [eaCondition] T6 ON T6.[ConditionID] = T2.[ConditionID]) INNER JOIN [eaAssetType] T7 ON T7.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaAssetCategory] T8 ON T8.[AssetCategoryID] = T7.[AssetCategoryID])" & sWhereBand & "  "
        cmeaMissingStockSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command carries none, so a command that already has
        ' it does not get a second copy.
        If cmeaMissingStockSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaMissingStockSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intLocationID", DbType.Int32))
        End If
        cmeaMissingStockSelect1.SetParameter(0, intLocationID)
        ' Adds AllowNullParameter to whatever mask the command already had, without clearing any
        ' existing bits.
        cmeaMissingStockSelect1.ErrorMask = cmeaMissingStockSelect1.ErrorMask Or ErrorMask.AllowNullParameter
        eaMissingStockSelect1 = cmeaMissingStockSelect1.FetchData()
        ' A NULL count is treated as zero rows.
        If eaMissingStockSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaMissingStockSelect1.GetInt32(0)
        End If
        eaMissingStockSelect1.Close()
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' A typed dataset is filled directly; any other DataSet gets a fresh typed dataset filled and
    ''' then merged into it, so the caller's own tables receive the rows through Merge. Both paths
    ''' use the location last stored in the fill parameters.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IvwMissingStockByLocationDataAdapter.Fill

        vwMissingStockByLocationSet = TryCast(dataSet, vwMissingStockByLocationDataSet)
        If Not (vwMissingStockByLocationSet Is Nothing) Then
            Return Fill(vwMissingStockByLocationSet)
        Else
            vwMissingStockByLocationSet = New vwMissingStockByLocationDataSet()
            Fill(vwMissingStockByLocationSet)
            dataSet.Merge(vwMissingStockByLocationSet)
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Same typed-or-merge split as Fill(DataSet), applied to a single page.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMissingStockByLocationDataAdapter.FillPage
        vwMissingStockByLocationSet = TryCast(dataSet, vwMissingStockByLocationDataSet)
        If Not (vwMissingStockByLocationSet Is Nothing) Then
            Return FillPage(vwMissingStockByLocationSet, startRow, maxRows)
        Else
            vwMissingStockByLocationSet = New vwMissingStockByLocationDataSet()
            FillPage(vwMissingStockByLocationSet, startRow, maxRows)
            dataSet.Merge(vwMissingStockByLocationSet)
            Return 0
        End If
    End Function

    Public Overridable Function Fill(ByVal dataSet As vwMissingStockByLocationDataSet) As Integer Implements IvwMissingStockByLocationDataAdapter.Fill
        ' Requires a location stored earlier by a location-taking overload or GetFillParameters;
        ' the value is read back through its string form and parsed as Int32. Without the
        ' parameter array an ArgumentException is thrown.
        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString()))
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As vwMissingStockByLocationDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMissingStockByLocationDataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function

    ' execute method for dynamic source Select2 in table eaMissingStock
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' The location condition is always present, so the WHERE clause is never empty even when
        ' no filter has been set.
        m_WhereString = " WHERE " & filterString & "  TM1.[MissingStockLocationID] = @intLocationID"

        ' A negative maxRows selects the unbounded branch at the end; zero or more selects one of
        ' the TOP-based paging queries.
        If maxRows >= 0 Then
            ' The first page needs no skipping, so a plain TOP maxRows over the ordered select is
            ' enough.
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[MissingStockID], TM1.[AssetID], T2.[AssetNo], TM1.[MissingStockLocationID], T7.[AssetTypeDescription], T4.[SiteDescription], T3.[LocationDescription], T6.[ConditionDescription], T5.[DepartmentName], T8.[AssetCategoryDescription], T2.[AssetIsDisposed], T2.[AssetIsCheckedOut], T2.[LocationID], T3.[SiteID], T2.[DepartmentID], T2.[ConditionID], T2.[AssetTypeID], T7.[AssetCategoryID] FROM ((((((([eaMissingStock] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaLocation] T3 ON T3.[LocationID] = T2.[LocationID]) INNER JOIN [eaSite] T4 ON T4.[SiteID] = T3.[SiteID]) INNER JOIN [xDepartment] T5 ON T5.[DepartmentID] = T2.[DepartmentID]) INNER JOIN [eaCondition] T6 ON T6.[ConditionID] = T2.[ConditionID]) INNER JOIN [eaAssetType] T7 ON T7.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaAssetCategory] T8 ON T8.[AssetCategoryID] = T7.[AssetCategoryID])" & m_WhereString & orderString & ""
            Else
                ' Because m_WhereString always starts with WHERE at this point, the comparison
                ' with an empty string is never equal and sWhereSep becomes AND, appending the NOT
                ' IN test to the existing condition.
                If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If

                ' The total count bounds the page; for example with 25 matching rows, startRow 20
                ' and maxRows 10, 25 is less than 30 but at least 20, so m_TopRowCount is 25 - 20
                ' = 5, and with startRow 30 it is 0 and nothing is queried.
                Dim recCount As Integer = GetInternalRecordCount(AV8intLoca)

                m_TopRowCount = CInt(Microsoft.VisualBasic.IIf(recCount >= startRow + maxRows, maxRows, Microsoft.VisualBasic.IIf(recCount >= startRow, recCount - startRow, 0)))
                If m_TopRowCount = 0 Then
                    Return
                End If

                ' Builds the page as the rows whose MissingStockID is in the first startRow +
                ' maxRows window: the inner NOT IN drops the first startRow ids, the middle TOP
                ' maxRows keeps the next ones, and the outer select returns their full columns.
                ' Each level repeats the same joins, WHERE text and orderString, so the result
                ' depends on orderString giving a stable row order.
                scmdbuf = "SELECT TM1.[MissingStockID], TM1.[AssetID], T2.[AssetNo], TM1.[MissingStockLocationID], T7.[AssetTypeDescription], T4.[SiteDescription], T3.[LocationDescription], T6.[ConditionDescription], T5.[DepartmentName], T8.[AssetCategoryDescription], T2.[AssetIsDisposed], T2.[AssetIsCheckedOut], T2.[LocationID], T3.[SiteID], T2.[DepartmentID], T2.[ConditionID], T2.[AssetTypeID], T7.[AssetCategoryID] FROM ((((((([eaMissingStock] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaLocation] T3 ON T3.[LocationID] = T2.[LocationID]) INNER JOIN [eaSite] T4 ON T4.[SiteID] = T3.[SiteID]) INNER JOIN [xDepartment] T5 ON T5.[DepartmentID] = T2.[DepartmentID]) INNER JOIN [eaCondition] T6 ON T6.[ConditionID] = T2.[ConditionID]) INNER JOIN [eaAssetType] T7 ON T7.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaAssetCategory] T8 ON T8.[AssetCategoryID] = T7.[AssetCategoryID]) WHERE TM1.[MissingStockID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[MissingStockID]  FROM ((((((([eaMissingStock] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaLocation] T3 ON T3.[LocationID] = T2.[LocationID]) INNER JOIN [eaSite] T4 ON T4.[SiteID] = T3.[SiteID]) INNER JOIN [xDepartment] T5 ON T5.[DepartmentID] = T2.[DepartmentID]) INNER JOIN [eaCondition] T6 ON T6.[ConditionID] = T2.[ConditionID]) INNER JOIN [eaAssetType] T7 ON T7.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaAssetCategory] T8 ON T8.[AssetCategoryID] = T7.[AssetCategoryID])" & m_WhereString & sWhereSep & "TM1.[MissingStockID] NOT IN ( SELECT TOP " & startRow.ToString()
                scmdbuf = scmdbuf & " TM1.[MissingStockID]  FROM ((((((([eaMissingStock] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaLocation] T3 ON T3.[LocationID] = T2.[LocationID]) INNER JOIN [eaSite] T4 ON T4.[SiteID] = T3.[SiteID]) INNER JOIN [xDepartment] T5 ON T5.[DepartmentID] = T2.[DepartmentID]) INNER JOIN [eaCondition] T6 ON T6.[ConditionID] = T2.[ConditionID]) INNER JOIN [eaAssetType] T7 ON T7.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaAssetCategory] T8 ON T8.[AssetCategoryID] = T7.[AssetCategoryID])" & m_WhereString & orderString & ")" & orderString & ")" & orderString & ""
            End If
        Else
            ' No row limit: every row matching the location and filter is returned in orderString
            ' order.
            scmdbuf = "SELECT TM1.[MissingStockID], TM1.[AssetID], T2.[AssetNo], TM1.[MissingStockLocationID], T7.[AssetTypeDescription], T4.[SiteDescription], T3.[LocationDescription], T6.[ConditionDescription], T5.[DepartmentName], T8.[AssetCategoryDescription], T2.[AssetIsDisposed], T2.[AssetIsCheckedOut], T2.[LocationID], T3.[SiteID], T2.[DepartmentID], T2.[ConditionID], T2.[AssetTypeID], T7.[AssetCategoryID] FROM ((((((([eaMissingStock] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaLocation] T3 ON T3.[LocationID] = T2.[LocationID]) INNER JOIN [eaSite] T4 ON T4.[SiteID] = T3.[SiteID]) INNER JOIN [xDepartment] T5 ON T5.[DepartmentID] = T2.[DepartmentID]) INNER JOIN [eaCondition] T6 ON T6.[ConditionID] = T2.[ConditionID]) INNER JOIN [eaAssetType] T7 ON T7.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaAssetCategory] T8 ON T8.[AssetCategoryID] = T7.[AssetCategoryID])" & m_WhereString & orderString & " "
        End If
        cmeaMissingStockSelect2 = connDefault.GetCommand(scmdbuf, False)
        If cmeaMissingStockSelect2.IDbCommand.Parameters.Count = 0 Then
            cmeaMissingStockSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intLocationID", DbType.Int32))
        End If
        ' AV8intLoca is bound rather than the method arguments, which is why every caller sets it
        ' before calling here.
        cmeaMissingStockSelect2.SetParameter(0, AV8intLoca)
        cmeaMissingStockSelect2.ErrorMask = cmeaMissingStockSelect2.ErrorMask Or ErrorMask.AllowNullParameter
        eaMissingStockSelect2 = cmeaMissingStockSelect2.FetchData()
        Dim intRowsRead As Integer = 0
        ' intRowsRead only ever counts up from 0, so with maxRows -1 this test never ends the loop
        ' and only running out of rows does.
        While cmeaMissingStockSelect2.HasMoreRows() AndAlso intRowsRead <> maxRows
            m_MissingStockID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 0, m__MissingStockIDIsNull)
            m_AssetID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 1, m__AssetIDIsNull)
            m_AssetNo = dsDefault.Db.GetString(eaMissingStockSelect2, 2, m__AssetNoIsNull)
            m_MissingStockLocationID = dsDefault.Db.GetInt32(eaMissingStockSelect2, 3, m__MissingStockLocationIDIsNull)
            m_AssetTypeDescription = dsDefault.Db.GetString(eaMissingStockSelect2, 4, m__AssetTypeDescriptionIsNull)
            m_SiteDescription = dsDefault.Db.GetString(eaMissingStockSelect2, 5, m__SiteDescriptionIsNull)
            m_LocationDescription = dsDefault.Db.GetString(eaMissingStockSelect2, 6, m__LocationDescriptionIsNull)
            m_ConditionDescription = dsDefault.Db.GetString(eaMissingStockSelect2, 7, m__ConditionDescriptionIsNull)
            m_DepartmentName = dsDefault.Db.GetString(eaMissingStockSelect2, 8, m__DepartmentNameIsNull)
            m_AssetCategoryDescription = dsDefault.Db.GetString(eaMissingStockSelect2, 9, m__AssetCategoryDescriptionIsNull)
            m_AssetIsDisposed = dsDefault.Db.GetBoolean(eaMissingStockSelect2, 10, m__AssetIsDisposedIsNull)
            m_AssetIsCheckedOut = dsDefault.Db.GetBoolean(eaMissingStockSelect2, 11, m__AssetIsCheckedOutIsNull)
            ' Columns 12 to 17 are the key values behind the joins; they are read into fields but
            ' are not among the columns copied into the dataset row below.
            m_LocationID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 12, m__LocationIDIsNull)
            m_SiteID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 13, m__SiteIDIsNull)
            m_DepartmentID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 14, m__DepartmentIDIsNull)
            m_ConditionID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 15, m__ConditionIDIsNull)
            m_AssetTypeID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 16, m__AssetTypeIDIsNull)
            m_AssetCategoryID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 17, m__AssetCategoryIDIsNull)
            m_AssetNo = dsDefault.Db.GetString(eaMissingStockSelect2, 2, m__AssetNoIsNull)
            m_AssetIsDisposed = dsDefault.Db.GetBoolean(eaMissingStockSelect2, 10, m__AssetIsDisposedIsNull)
            m_AssetIsCheckedOut = dsDefault.Db.GetBoolean(eaMissingStockSelect2, 11, m__AssetIsCheckedOutIsNull)
            m_LocationID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 12, m__LocationIDIsNull)
            m_DepartmentID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 14, m__DepartmentIDIsNull)
            m_ConditionID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 15, m__ConditionIDIsNull)
            m_AssetTypeID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 16, m__AssetTypeIDIsNull)
            m_LocationDescription = dsDefault.Db.GetString(eaMissingStockSelect2, 6, m__LocationDescriptionIsNull)
            m_SiteID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 13, m__SiteIDIsNull)
            m_SiteDescription = dsDefault.Db.GetString(eaMissingStockSelect2, 5, m__SiteDescriptionIsNull)
            m_DepartmentName = dsDefault.Db.GetString(eaMissingStockSelect2, 8, m__DepartmentNameIsNull)
            m_ConditionDescription = dsDefault.Db.GetString(eaMissingStockSelect2, 7, m__ConditionDescriptionIsNull)
            m_AssetTypeDescription = dsDefault.Db.GetString(eaMissingStockSelect2, 4, m__AssetTypeDescriptionIsNull)
            m_AssetCategoryID = dsDefault.Db.GetInt64(eaMissingStockSelect2, 17, m__AssetCategoryIDIsNull)
            m_AssetCategoryDescription = dsDefault.Db.GetString(eaMissingStockSelect2, 9, m__AssetCategoryDescriptionIsNull)

            ' Creates a detached row from the table's schema; it is not part of the table until
            ' AddRowEamissingstock adds it.
            roweaMissingStock = vwMissingStockByLocationSet.eaMissingStock.NeweaMissingStockRow()

            ' Each of the twelve dataset columns, named as in the Attribute enum, receives DBNull
            ' when its null flag is set and the read value otherwise; IIf evaluates both branches,
            ' which is harmless here because both are plain values.
            roweaMissingStock("MissingStockID") = Microsoft.VisualBasic.IIf(m__MissingStockIDIsNull, Convert.DBNull, m_MissingStockID)
            roweaMissingStock("AssetID") = Microsoft.VisualBasic.IIf(m__AssetIDIsNull, Convert.DBNull, m_AssetID)
            roweaMissingStock("AssetNo") = Microsoft.VisualBasic.IIf(m__AssetNoIsNull, Convert.DBNull, m_AssetNo)
            roweaMissingStock("MissingStockLocationID") = Microsoft.VisualBasic.IIf(m__MissingStockLocationIDIsNull, Convert.DBNull, m_MissingStockLocationID)
            roweaMissingStock("AssetTypeDescription") = Microsoft.VisualBasic.IIf(m__AssetTypeDescriptionIsNull, Convert.DBNull, m_AssetTypeDescription)
            roweaMissingStock("SiteDescription") = Microsoft.VisualBasic.IIf(m__SiteDescriptionIsNull, Convert.DBNull, m_SiteDescription)
            roweaMissingStock("LocationDescription") = Microsoft.VisualBasic.IIf(m__LocationDescriptionIsNull, Convert.DBNull, m_LocationDescription)
            roweaMissingStock("ConditionDescription") = Microsoft.VisualBasic.IIf(m__ConditionDescriptionIsNull, Convert.DBNull, m_ConditionDescription)
            roweaMissingStock("DepartmentName") = Microsoft.VisualBasic.IIf(m__DepartmentNameIsNull, Convert.DBNull, m_DepartmentName)
            roweaMissingStock("AssetCategoryDescription") = Microsoft.VisualBasic.IIf(m__AssetCategoryDescriptionIsNull, Convert.DBNull, m_AssetCategoryDescription)
            roweaMissingStock("AssetIsDisposed") = Microsoft.VisualBasic.IIf(m__AssetIsDisposedIsNull, Convert.DBNull, m_AssetIsDisposed)
            roweaMissingStock("AssetIsCheckedOut") = Microsoft.VisualBasic.IIf(m__AssetIsCheckedOutIsNull, Convert.DBNull, m_AssetIsCheckedOut)

            ' Adds the row to the table and accepts it, so the filled rows are in the Unchanged
            ' state rather than Added.
            AddRowEamissingstock()
            intRowsRead = intRowsRead + 1
            ' Advancing the reader here is what ends the loop once the last row has been consumed.
            cmeaMissingStockSelect2.HasMoreRows = eaMissingStockSelect2.Read()
        End While
        eaMissingStockSelect2.Close()

        Cleanup()

    End Sub

    ' release all resources
    Protected Sub Cleanup()
        ' Disposes the shared store; Fill, FillPage and GetRecordCount all reach this through
        ' their Finally blocks.
        dsDefault.Dispose()
        Return
    End Sub

    ' add a row to the eaMissingStock source table
    Private Sub AddRowEamissingstock()
        vwMissingStockByLocationSet.eaMissingStock.AddeaMissingStockRow(roweaMissingStock)
        ' Accepting right after adding keeps loaded rows from looking like pending inserts to
        ' anything that inspects the dataset's changes.
        roweaMissingStock.AcceptChanges()
    End Sub

    ' attribute string
    Public Property Filter() As String Implements IvwMissingStockByLocationDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The processed form is computed once per assignment and then used by every later fill
            ' and count until Filter is set again.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ' return name for attribute
    Public Shared Function GetAttributeName(ByVal att As Attribute) As String
        ' Returns the qualified column expression used in SQL, for example Attribute.AssetNo gives
        ' T2.[AssetNo]; a value outside the enum range throws IndexOutOfRangeException from the
        ' array access.
        Return attributeNames(att)
    End Function


    ' initialize the order array
    Private Sub Init_order_Eamissingstock()
        Order = New ArrayList()
    End Sub

    ' private initialization. properties are initialized with default values
    Private Sub Initialize()

        ' Resource managers are re-established on every fill rather than once per instance.
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())

        ' Every row value and null flag is reset so nothing from a previous call carries into this
        ' one; AV8intLoca is set again by the caller right after this runs.
        AV8intLoca = 0
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        'set the is null variables
        m__MissingStockIDIsNull = False
        m_MissingStockID = 0
        m__AssetIDIsNull = False
        m_AssetID = 0
        m__AssetNoIsNull = False
        m_AssetNo = ""
        m__MissingStockLocationIDIsNull = False
        m_MissingStockLocationID = 0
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
        m__AssetIsDisposedIsNull = False
        m_AssetIsDisposed = False
        m__AssetIsCheckedOutIsNull = False
        m_AssetIsCheckedOut = False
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

        ' An explicitly assigned transaction wins; otherwise one stored in the thread's named slot
        ' is used, and if that slot holds nothing, Transaction stays Nothing.
        If (Transaction Is Nothing) Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

    ' Order property
    Public Property Order() As ArrayList
        Get
            ' Returns the live list, so callers add OrderAttribute items to it in place; the
            ' change takes effect at the next Fill or FillPage, which rebuild the order strings.
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ' helper class for ordering lists on multiple attributes
    Public Class OrderAttribute

        ''' <summary>
        ''' Sort column as an enum value, its direction, and the resolved SQL column text taken from
        ''' attributeNames when the item is built.
        ''' </summary>
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ''' <summary>
        ''' Resolves the column text once at construction, so GetOrderString only concatenates
        ''' stored strings.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Single-argument form that always sorts ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    ' helper method for getting an Order By clause
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderString As String = ""
        Dim orderCommand As String = ""
        ' An empty list yields an empty string, so callers can append the result without checking.
        If ListOrder.Count > 0 Then
            orderCommand = " ORDER BY "
        End If
        Dim orderItem As OrderAttribute
        For Each orderItem In ListOrder
            ' AscendingOrder False inverts every item; for example items AssetNo ascending and
            ' SiteDescription descending give " ORDER BY  T2.[AssetNo],  T4.[SiteDescription]
            ' DESC" with True and " ORDER BY  T2.[AssetNo] DESC,  T4.[SiteDescription]" with
            ' False.
            If (orderItem.OrderAttributeAscending = AscendingOrder) Then
                orderString &= orderCommand & " " & orderItem.OrderAttributeString
            Else
                orderString &= orderCommand & " " & orderItem.OrderAttributeString & " DESC"
            End If
            ' After the first item the prefix switches from ORDER BY to a comma, joining later
            ' items into the same clause.
            orderCommand = ", "
        Next
        Return orderString
    End Function

End Class ' end class vwMissingStockByLocationDataAdapter
