' Moves rows between the eaMissingStock table in SQL Server and the typed eaMissingStockDataSet,
' implementing IDataAdapter through the Deklarit data layer. Each fill, count or update call first
' runs InitializeMembers to build a fresh DataStore and reset state, then gets a connection bound
' to the current transaction, and it ends by disposing the store in Cleanup. Reads go through one
' of three scan methods that build a SELECT joined to eaAsset, and LoadDataEamissingstock copies
' the reader's records into the table through the shared roweaMissingStock field. Update walks the
' changed rows inside one transaction, checking each against the database for concurrent changes
' and raising the Updating and Updated events around every statement.
Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.Data

''' <summary>
''' The IDataAdapter mapping members are fixed. Their setters discard the value, and TableMappings
''' returns a new empty collection on each call, so tables and columns pass through by name.
''' </summary>
Public Class eaMissingStockDataAdapter
    Implements System.Data.IDataAdapter, IeaMissingStockDataAdapter

#Region "Declarations"
    ''' <summary>
    ''' Typed DataSet that the current operation reads into or writes from. InitializeMembers
    ''' creates a new one, and each public method then replaces it with the caller's set.
    ''' </summary>
    Private eaMissingStockSet As eaMissingStockDataSet

    'Private class variables
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Current row shared by all private helpers. Scans write fetched columns into it, SQL commands
    ''' read their parameter values from it, and Update uses it as the For Each variable.
    ''' </summary>
    Private roweaMissingStock As eaMissingStockDataSet.eaMissingStockRow
    ''' <summary>
    ''' Created lazily by GetFillParameters. Once it is set, Fill(dataSet) loads only the record
    ''' whose key is the first parameter's Value.
    ''' </summary>
    Private fillDataParameters() As System.Data.Common.DbParameter
    ''' <summary>
    ''' Column list for every scan. ScanLoadEamissingstock reads by ordinal: 0 is MissingStockID, 1
    ''' AssetNo, 2 MissingStockLocationID and 3 AssetID. Reordering this list means changing those
    ''' reads.
    ''' </summary>
    Private ReadOnly m_SelectString44 As String = _
                "TM1.[MissingStockID], " & _
                "T2.[AssetNo], " & _
                "TM1.[MissingStockLocationID], " & _
                "TM1.[AssetID]"

    'Public events
    Public Delegate Sub eaMissingStockUpdateEventHandler(ByVal sender As Object, ByVal e As eaMissingStockEventArgs)
    ''' <summary>
    ''' Raised after each INSERT, UPDATE or DELETE has run, with the affected row and the statement
    ''' type.
    ''' </summary>
    Public Event eaMissingStockUpdated As eaMissingStockUpdateEventHandler
    ''' <summary>
    ''' Raised from AfterConfirmEamissingstock once the concurrency and foreign key checks have
    ''' passed, before each statement is built.
    ''' </summary>
    Public Event eaMissingStockUpdating As eaMissingStockUpdateEventHandler

    'Private variables
    Private RcdFound44 As Int16
    Private IsModified As Int16
    Private recordCount As Int32
    ''' <summary>
    ''' SQL text assembled by the scan methods before it is handed to GetCommand.
    ''' </summary>
    Private scmdbuf As String
    Private m_WhereString As String
    Private _Gxremove As Boolean ' Named this way because 'remove' may also be a column name -> error in .NET
    ''' <summary>
    ''' Created anew in every InitializeMembers call and disposed in Cleanup, so a DataStore lasts
    ''' for one public operation.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As Resources.ResourceManager
    Private resourceManagerTables As Resources.ResourceManager

    ''' <summary>
    ''' Connection taken from dsDefault with the current Transaction. Update begins, commits or
    ''' rolls back its transaction through it.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaMissingStockSelect1 As ReadWriteCommand
    Private eaMissingStockSelect1 As IDataReader
    Private cmeaMissingStockSelect2 As ReadWriteCommand
    Private eaMissingStockSelect2 As IDataReader
    ''' <summary>
    ''' The scan command and its open reader are kept in fields because ScanNextEamissingstock and
    ''' ScanEndEamissingstock keep reading from, and then close, the same reader.
    ''' </summary>
    Private cmeaMissingStockSelect5 As ReadWriteCommand
    Private eaMissingStockSelect5 As IDataReader
    ''' <summary>
    ''' Statement kind of the row being processed. It is passed in the Updating event and tested by
    ''' the concurrency check, and sMode44 holds it while a helper switches it temporarily.
    ''' </summary>
    Private Gx_mode As System.Data.StatementType
    Private sMode44 As System.Data.StatementType

    ''' <summary>
    ''' Column values as first read from the database, kept as boxed objects and compared with a
    ''' fresh locked read to detect concurrent edits. For added rows they hold the current values.
    ''' </summary>
    Private m__MissingStockLocationIDOriginal, m__AssetIDOriginal As Object

#End Region

#Region "InitializeMembers"
    ''' <summary>
    ''' Resets per-call state and builds a new SqlClient DataStore from
    ''' Configuration.ConnectionString. Every fill, count and update method calls it before touching
    ''' the connection, and the DataSet made here is replaced by the caller's set right after.
    ''' </summary>
    Private Sub InitializeMembers()

        eaMissingStockSet = New eaMissingStockDataSet()
        Initialize()

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), _
            "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    End Sub
#End Region

#Region "IDataAdapter Members"
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Changes no schema, because the typed DataSet already defines its tables. It only returns
    ''' them as an array and ignores schemaType. An empty set yields a zero-length array, since the
    ''' upper bound is Count - 1 = -1.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables

    End Function

    ''' <summary>
    ''' Reads the MissingStockID column of a data record and loads that single record. CLng throws
    ''' if the value is DBNull or not numeric.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As eaMissingStockDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CLng(dataRecord("MissingStockID")))
    End Function


    ''' <summary>
    ''' Same as the IDataRecord overload, but it reads the key from a DataRow.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As eaMissingStockDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CLng(dataRecord("MissingStockID")))
    End Function

    ''' <summary>
    ''' Loads one record by key. If FillByMissingStockID finds none, it throws
    ''' eaMissingStockNotFoundException, with a message built from the "inex" resource and the
    ''' table's display name. The return value is 0 whenever no exception is thrown.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As eaMissingStockDataSet, ByVal missingStockID As Int64) As Integer Implements IeaMissingStockDataAdapter.Fill
        If Not (FillByMissingStockID(dataSet, missingStockID)) Then
            Throw New eaMissingStockNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("eaMissingStock")))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' If fill parameters exist, this loads only the record whose key is the first parameter's
    ''' Value, parsed from its string form. Otherwise it loads every row (startRow 0, maxRows -1,
    ''' meaning no limit). AcceptChanges then marks the loaded rows as unchanged.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As eaMissingStockDataSet) As Integer Implements IeaMissingStockDataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, Int64.Parse(fillDataParameters(0).Value.ToString))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(Me.Transaction)
                eaMissingStockSet = dataSet
                LoadChildEamissingstock(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    Public Overridable Overloads Function FillByMissingStockID(ByVal dataSet As eaMissingStockDataSet, _
                                              ByVal missingStockID As Int64) As Boolean Implements IeaMissingStockDataAdapter.FillByMissingStockID
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(Me.Transaction)
        eaMissingStockSet = dataSet
        roweaMissingStock = eaMissingStockSet.eaMissingStock.NeweaMissingStockRow()
        roweaMissingStock.MissingStockID = missingStockID
        Try
            LoadByMissingStockID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        If RcdFound44 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Loads every row for one asset, using a detached row as the parameter holder just as
    ''' FillByMissingStockID does. It returns 0 whatever was found.
    ''' </summary>
    Public Overridable Overloads Function FillByAssetID(ByVal dataSet As eaMissingStockDataSet, _
                                              ByVal assetID As Int64) As Integer Implements IeaMissingStockDataAdapter.FillByAssetID
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(Me.Transaction)
        eaMissingStockSet = dataSet
        roweaMissingStock = eaMissingStockSet.eaMissingStock.NeweaMissingStockRow()
        roweaMissingStock.AssetID = assetID
        Try
            LoadByAssetID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Paged variant: startRow is the number of rows to skip and maxRows the page size, and
    ''' ScanByAssetID applies both in SQL. For example, startRow 20 with maxRows 10 fetches rows 21
    ''' to 30 in MissingStockID order.
    ''' </summary>
    Public Overridable Overloads Function FillPageByAssetID(ByVal dataSet As eaMissingStockDataSet, _
                                              ByVal assetID As Int64, ByVal startRow As Int32, ByVal maxRows As Int32) As Integer Implements IeaMissingStockDataAdapter.FillPageByAssetID
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(Me.Transaction)
        eaMissingStockSet = dataSet
        roweaMissingStock = eaMissingStockSet.eaMissingStock.NeweaMissingStockRow()
        roweaMissingStock.AssetID = assetID
        Try
            LoadByAssetID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Cleanup sits in Finally even though Return comes first, so the store is disposed after the
    ''' count has been read.
    ''' </summary>
    Public Overridable Overloads Function GetRecordCountByAssetID(ByVal assetID As Int64) As Integer Implements IeaMissingStockDataAdapter.GetRecordCountByAssetID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByAssetID(assetID)
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Counts the rows for one asset directly in eaMissingStock, without the join to eaAsset that
    ''' the scans use. A DBNull result is treated as 0.
    ''' </summary>
    Private Function GetInternalRecordCountByAssetID(ByVal assetID As Int64) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.Transaction)
        cmeaMissingStockSelect1 = connDefault.GetCommand("SELECT COUNT(*) " & _
            "FROM [eaMissingStock] WITH (NOLOCK) " & _
            "WHERE [AssetID] = @AssetID ", False)
        ' Parameters are added only when the command has none, so a command that GetCommand hands
        ' back with parameters already in place gets no duplicates. The same guard appears before
        ' every command in this class.
        If cmeaMissingStockSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaMissingStockSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetID", DbType.Int64))
        End If
        cmeaMissingStockSelect1.SetParameter(0, assetID)
        eaMissingStockSelect1 = cmeaMissingStockSelect1.FetchData()
        If eaMissingStockSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = eaMissingStockSelect1.GetInt32(0)
        End If

        eaMissingStockSelect1.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Accepts any DataSet. A typed set is filled directly. Any other set gets a freshly filled
    ''' typed set merged into it, and the merge matches or creates the eaMissingStock table by name.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IeaMissingStockDataAdapter.Fill
        eaMissingStockSet = TryCast(dataSet, eaMissingStockDataSet)
        If Not eaMissingStockSet Is Nothing Then
            Return Fill(eaMissingStockSet)
        Else
            eaMissingStockSet = New eaMissingStockDataSet()
            Fill(eaMissingStockSet)
            dataSet.Merge(eaMissingStockSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Pages over all rows. maxRows -1 removes the limit, and startRow 0 uses TOP instead of
    ''' ROW_NUMBER.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As eaMissingStockDataSet, ByVal startRow As Int32, ByVal maxRows As Int32) As Integer Implements IeaMissingStockDataAdapter.FillPage
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(Me.Transaction)
        eaMissingStockSet = dataSet
        Try
            LoadChildEamissingstock(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    Public Overridable Function GetRecordCount() As Integer Implements IeaMissingStockDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Counts every eaMissingStock row under NOLOCK, again without the join to eaAsset.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.Transaction)
        cmeaMissingStockSelect2 = connDefault.GetCommand("SELECT COUNT(*) " & _
                    "FROM [eaMissingStock] WITH (NOLOCK) ", False)
        eaMissingStockSelect2 = cmeaMissingStockSelect2.FetchData()
        If eaMissingStockSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = eaMissingStockSelect2.GetInt32(0)
        End If

        eaMissingStockSelect2.Close()
        Return recordCount

    End Function

    ''' <summary>
    ''' Builds a single Int64 parameter named MissingStockID on the first call and returns the same
    ''' array on later calls. Setting its Value before calling Fill(dataSet) turns that call into a
    ''' single-record load.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim prm0 As System.Data.Common.DbParameter = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
            prm0.ParameterName = "MissingStockID"
            prm0.DbType = DbType.Int64
            fillDataParameters = New System.Data.Common.DbParameter() {prm0}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Writes every changed row in one database transaction: added rows are inserted, deleted rows
    ''' removed and modified rows updated. Any exception rolls back every statement of the batch and
    ''' is rethrown. AcceptChanges runs only after Commit, so a failed call leaves the row states as
    ''' they were. A set of another type fails the CType cast, and a Nothing set raises
    ''' ArgumentException.
    ''' </summary>
    Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IeaMissingStockDataAdapter.Update
        InitializeMembers()
        eaMissingStockSet = CType(dataSet, eaMissingStockDataSet)
        connDefault = dsDefault.GetReadWriteConnection(Me.Transaction)
        If Not eaMissingStockSet Is Nothing Then
            Try
                connDefault.BeginTransaction()
                ' The field itself is the loop variable, so each helper called below sees the row
                ' being processed.
                For Each roweaMissingStock In eaMissingStockSet.eaMissingStock
                    If Helpers.IsRowChanged(roweaMissingStock) Then
                        ' ReadRowEamissingstock must run first. It sets Gx_mode and captures the
                        ' original values, and for deleted rows it also sets _Gxremove and swaps
                        ' in a readable row.
                        ReadRowEamissingstock()
                        If roweaMissingStock.RowState = DataRowState.Added Then
                            InsertEamissingstock()
                        Else
                            If _Gxremove Then
                                Delete()
                            Else
                                UpdateEamissingstock()
                            End If
                        End If
                    End If
                Next
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch ex As Exception
                ' The rollback also undoes rows written earlier in this loop, not only the one
                ' that failed.
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

    Private Sub LoadRowEamissingstock()
        AddRowEamissingstock()
    End Sub

    ''' <summary>
    ''' Prepares the current row for writing. Rows that were not added keep their Original version
    ''' for the concurrency check. Added rows have no Original version, so their current values are
    ''' used. A deleted row throws when its current values are read, which Delete and its checks
    ''' need, so it is replaced by the row that CloneOriginalDataRow returns.
    ''' </summary>
    Private Sub ReadRowEamissingstock()
        Gx_mode = Deklarit.Utils.Mode.FromRowState(roweaMissingStock.RowState)

        ' Retrieve original values for concurrency checking.
        If roweaMissingStock.RowState <> DataRowState.Added Then
            m__MissingStockLocationIDOriginal = roweaMissingStock("MissingStockLocationID", DataRowVersion.Original)
            m__AssetIDOriginal = roweaMissingStock("AssetID", DataRowVersion.Original)
        Else
            m__MissingStockLocationIDOriginal = roweaMissingStock("MissingStockLocationID")
            m__AssetIDOriginal = roweaMissingStock("AssetID")
        End If

        _Gxremove = (roweaMissingStock.RowState = DataRowState.Deleted)
        If _Gxremove Then
            roweaMissingStock = CType(Utils.DataSetUtil.CloneOriginalDataRow(roweaMissingStock), eaMissingStockDataSet.eaMissingStockRow)
        End If

    End Sub

    ''' <summary>
    ''' Fills the AssetNo lookup column from eaAsset for the current row's AssetID. When no asset
    ''' matches, AssetNo is left as it was.
    ''' </summary>
    Private Sub LoadEamissingstock()

        ' Load value of properties from Extended Table

        Dim cmd As ReadWriteCommand
        Dim dr As IDataReader

        cmd = connDefault.GetCommand("SELECT [AssetNo] " & _
            "FROM [eaAsset] WITH (NOLOCK) " & _
            "WHERE [AssetID] = @AssetID ", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetID", DbType.Int64))
        End If
        cmd.SetParameter(0, roweaMissingStock("AssetID"))
        dr = cmd.FetchData()
        If cmd.HasMoreRows Then
            roweaMissingStock("AssetNo") = (dsDefault.Db.GetString(dr, 0))
        End If
        dr.Close()
    End Sub

    ''' <summary>
    ''' Does the same lookup as LoadEamissingstock, but a missing eaAsset row stops the insert or
    ''' update with eaAssetForeignKeyNotFoundException instead of being ignored. The reader is
    ''' closed before the throw.
    ''' </summary>
    Private Sub CheckExtendedTableEamissingstock()

        Dim dr As IDataReader
        Dim cmd As ReadWriteCommand

        cmd = connDefault.GetCommand("SELECT [AssetNo] " & _
            "FROM [eaAsset] WITH (NOLOCK) " & _
            "WHERE [AssetID] = @AssetID ", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetID", DbType.Int64))
        End If
        cmd.SetParameter(0, roweaMissingStock("AssetID"))
        dr = cmd.FetchData()
        If Not cmd.HasMoreRows Then
            dr.Close()
            Throw New eaAssetForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("eaAsset")))
        Else
            roweaMissingStock("AssetNo") = (dsDefault.Db.GetString(dr, 0))
        End If

        dr.Close()
    End Sub

    ''' <summary>
    ''' Reads one record, found by the current row's MissingStockID, into that row and sets
    ''' RcdFound44 to 1 or 0. Gx_mode is Select while AssetNo is looked up and is restored
    ''' afterwards.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim dr As IDataReader
        Dim cmd As ReadWriteCommand
        cmd = connDefault.GetCommand("SELECT [MissingStockID], [MissingStockLocationID], [AssetID] " & _
            "FROM [eaMissingStock] WITH (NOLOCK) " & _
            "WHERE [MissingStockID] = @MissingStockID ", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MissingStockID", DbType.Int64))
        End If
        cmd.SetParameter(0, roweaMissingStock("MissingStockID"))
        dr = cmd.FetchData()
        If cmd.HasMoreRows Then
            RcdFound44 = 1
            roweaMissingStock("MissingStockID") = (dsDefault.Db.GetInt64(dr, 0))
            roweaMissingStock("MissingStockLocationID") = (dsDefault.Db.GetInt32(dr, 1))
            roweaMissingStock("AssetID") = (dsDefault.Db.GetInt64(dr, 2))
            sMode44 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            LoadEamissingstock()
            Gx_mode = sMode44
        Else
            RcdFound44 = 0
        End If

        dr.Close()
    End Sub

    ''' <summary>
    ''' Guards against lost updates. The stored row is read under UPDLOCK, so it stays locked for
    ''' the rest of the transaction. Its location and asset are then compared with the originals
    ''' captured by ReadRowEamissingstock. Example: if a row was read with AssetID 7 and another
    ''' session changed it to 8, Equals fails and eaMissingStockDataChangedException is raised. A
    ''' row deleted in the meantime returns no record and raises the same exception.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyEamissingstock()
        Dim dr As IDataReader

        ' Do not perform this function when mode is 'Insert'.
        If Gx_mode = StatementType.Insert Then
            Return
        End If

        Dim cmd As ReadWriteCommand
        cmd = connDefault.GetCommand("SELECT [MissingStockID], [MissingStockLocationID], [AssetID] " & _
            "FROM [eaMissingStock] WITH (UPDLOCK) " & _
            "WHERE [MissingStockID] = @MissingStockID ", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MissingStockID", DbType.Int64))
        End If

        cmd.SetParameter(0, roweaMissingStock("MissingStockID"))
        dr = cmd.FetchData()
        ' Locked is tested before any column is read, so a lock conflict surfaces as
        ' eaMissingStockDataLockedException rather than as a changed-data error.
        If cmd.Locked Then
            dr.Close()
            Throw New eaMissingStockDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("eaMissingStock")))
        End If

        ' Equals on the boxed originals compares both type and value, so the GetInt32 and GetInt64
        ' reads must stay the same types as the row's columns.
        If Not cmd.HasMoreRows OrElse _
            Not m__MissingStockLocationIDOriginal.Equals(dsDefault.Db.GetInt32(dr, 1)) OrElse _
            Not m__AssetIDOriginal.Equals(dsDefault.Db.GetInt64(dr, 2)) Then
            dr.Close()
            Throw New eaMissingStockDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("eaMissingStock")))
        End If
        dr.Close()

    End Sub

    ''' <summary>
    ''' Runs the checks, raises Updating, then inserts and reads back the identity. The concurrency
    ''' check returns at once while Gx_mode is Insert.
    ''' </summary>
    Private Sub InsertEamissingstock()

        CheckOptimisticConcurrencyEamissingstock()
        CheckExtendedTableEamissingstock()
        AfterConfirmEamissingstock()
        Dim dr As IDataReader
        Dim cmd As ReadWriteCommand
        cmd = connDefault.GetCommand("INSERT INTO [eaMissingStock] ([MissingStockLocationID], [AssetID]) " & _
            "VALUES (@MissingStockLocationID, @AssetID); " & _
            "SELECT SCOPE_IDENTITY()", False)

        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MissingStockLocationID", DbType.Int32))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetID", DbType.Int64))
        End If
        cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.ReturnsScalar

        cmd.SetParameter(0, roweaMissingStock("MissingStockLocationID"))
        cmd.SetParameter(1, roweaMissingStock("AssetID"))
        dr = cmd.FetchData()
        ' SCOPE_IDENTITY() comes back as a decimal, so it is read with GetDecimal and converted;
        ' 42D, for example, becomes 42L. Writing it into MissingStockID gives the added row its
        ' database key before AcceptChanges.
        roweaMissingStock.MissingStockID = Convert.ToInt64(dr.GetDecimal(0))
        dr.Close()

        OneaMissingStockUpdated(New eaMissingStockEventArgs(roweaMissingStock, StatementType.Insert))

        EndLevelEamissingstock()
    End Sub

    ''' <summary>
    ''' Same sequence as InsertEamissingstock, but it writes the location and asset for the existing
    ''' key. No affected-row count is checked here, because a vanished row is already caught by the
    ''' concurrency check.
    ''' </summary>
    Private Sub UpdateEamissingstock()

        CheckOptimisticConcurrencyEamissingstock()
        CheckExtendedTableEamissingstock()
        AfterConfirmEamissingstock()
        Dim cmd As ReadWriteCommand
        cmd = connDefault.GetCommand("UPDATE [eaMissingStock] " & _
            "SET [MissingStockLocationID]=@MissingStockLocationID, " & _
            "[AssetID]=@AssetID " & _
            " WHERE [MissingStockID] = @MissingStockID", False)

        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MissingStockLocationID", DbType.Int32))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetID", DbType.Int64))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MissingStockID", DbType.Int64))
        End If
        cmd.SetParameter(0, roweaMissingStock("MissingStockLocationID"))
        cmd.SetParameter(1, roweaMissingStock("AssetID"))
        cmd.SetParameter(2, roweaMissingStock("MissingStockID"))

        cmd.ExecuteStmt()
        OneaMissingStockUpdated(New eaMissingStockEventArgs(roweaMissingStock, StatementType.Update))
        EndLevelEamissingstock()
    End Sub

    ''' <summary>
    ''' Forces Delete mode, checks that the stored row is unchanged, refreshes AssetNo for event
    ''' handlers and raises Updating. It then deletes by key and raises Updated.
    ''' </summary>
    Private Sub Delete()

        Gx_mode = System.Data.StatementType.Delete
        CheckOptimisticConcurrencyEamissingstock()
        OnDeleteControlsEamissingstock()
        AfterConfirmEamissingstock()
        Dim cmd As ReadWriteCommand
        cmd = connDefault.GetCommand("DELETE FROM [eaMissingStock] " & _
            " WHERE [MissingStockID] = @MissingStockID", False)

        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MissingStockID", DbType.Int64))
        End If
        ' The ForeignKey flag is set on this statement.
        cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        cmd.SetParameter(0, roweaMissingStock("MissingStockID"))

        cmd.ExecuteStmt()
        OneaMissingStockUpdated(New eaMissingStockEventArgs(roweaMissingStock, StatementType.Delete))
        ' The current row is marked deleted only after the Updated event, so handlers can still
        ' read its values.
        roweaMissingStock.Delete()

        sMode44 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete
        EndLevelEamissingstock()
        Gx_mode = sMode44
    End Sub

    ''' <summary>
    ''' Unlike CheckExtendedTableEamissingstock, a missing asset does not stop the delete. AssetNo
    ''' is refreshed only when the asset exists.
    ''' </summary>
    Private Sub OnDeleteControlsEamissingstock()
        Dim cmd As ReadWriteCommand
        Dim dr As IDataReader

        ' Pick-up description from Foreign Keys
        cmd = connDefault.GetCommand("SELECT [AssetNo] " & _
            "FROM [eaAsset] WITH (NOLOCK) " & _
            "WHERE [AssetID] = @AssetID ", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetID", DbType.Int64))
        End If
        cmd.SetParameter(0, roweaMissingStock("AssetID"))
        dr = cmd.FetchData()
        If cmd.HasMoreRows Then
            roweaMissingStock("AssetNo") = (dsDefault.Db.GetString(dr, 0))
        End If
        dr.Close()
    End Sub

    Private Sub EndLevelEamissingstock()
        IsModified = 0
    End Sub

    ''' <summary>
    ''' Builds one of three query shapes: TOP n for the first page, a ROW_NUMBER subquery for later
    ''' pages, or an unlimited ordered SELECT when maxRows is negative. Because of the INNER JOIN,
    ''' only rows whose AssetID matches an eaAsset row are returned. The numeric bounds are
    ''' concatenated into the SQL, while the key is passed as a parameter.
    ''' </summary>
    Private Sub ScanByMissingStockID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[MissingStockID] = @MissingStockID"

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString44 & _
                    "  FROM ([eaMissingStock] TM1 WITH (NOLOCK) INNER JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID])" & _
                    m_WhereString & " ORDER BY TM1.[MissingStockID]"
            Else
                ' Example: startRow 20 with maxRows 10 gives DK_PAGENUM BETWEEN 21 AND 30. The
                ' extra DK_PAGENUM column comes last, so ordinals 0 to 3 still match
                ' m_SelectString44.
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString44 & ", ROW_NUMBER() OVER " & _
                    " ( " & _
                    " ORDER BY" & _
                    " TM1.[MissingStockID] ) AS DK_PAGENUM " & _
                    "  FROM ([eaMissingStock] TM1 WITH (NOLOCK) INNER JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID]) " & _
                    m_WhereString & " )" & _
                    " AS DK_PAGE " & "WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString44 & _
                " FROM ([eaMissingStock] TM1 WITH (NOLOCK) INNER JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID])" & _
                m_WhereString & " ORDER BY TM1.[MissingStockID] "
        End If

        cmeaMissingStockSelect5 = connDefault.GetCommand(scmdbuf, False)

        If cmeaMissingStockSelect5.IDbCommand.Parameters.Count = 0 Then
            cmeaMissingStockSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MissingStockID", DbType.Int64))
        End If
        cmeaMissingStockSelect5.SetParameter(0, roweaMissingStock("MissingStockID"))

        eaMissingStockSelect5 = cmeaMissingStockSelect5.FetchData()
        ' RcdFound44 is cleared before ScanLoadEamissingstock, which sets it to 1 only when the
        ' reader has a record.
        RcdFound44 = 0

        ScanLoadEamissingstock()
        LoadDataEamissingstock(maxRows)
    End Sub

    ''' <summary>
    ''' Same query shapes as ScanByMissingStockID, filtered on the current row's AssetID instead of
    ''' the key.
    ''' </summary>
    Private Sub ScanByAssetID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[AssetID] = @AssetID"

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString44 & _
                    "  FROM ([eaMissingStock] TM1 WITH (NOLOCK) INNER JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID])" & _
                    m_WhereString & " ORDER BY TM1.[MissingStockID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString44 & ", ROW_NUMBER() OVER " & _
                    " ( " & _
                    " ORDER BY" & _
                    " TM1.[MissingStockID] ) AS DK_PAGENUM " & _
                    "  FROM ([eaMissingStock] TM1 WITH (NOLOCK) INNER JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID]) " & _
                    m_WhereString & " )" & _
                    " AS DK_PAGE " & "WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString44 & _
                " FROM ([eaMissingStock] TM1 WITH (NOLOCK) INNER JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID])" & _
                m_WhereString & " ORDER BY TM1.[MissingStockID] "
        End If

        cmeaMissingStockSelect5 = connDefault.GetCommand(scmdbuf, False)

        If cmeaMissingStockSelect5.IDbCommand.Parameters.Count = 0 Then
            cmeaMissingStockSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetID", DbType.Int64))
        End If
        cmeaMissingStockSelect5.SetParameter(0, roweaMissingStock("AssetID"))

        eaMissingStockSelect5 = cmeaMissingStockSelect5.FetchData()
        RcdFound44 = 0

        ScanLoadEamissingstock()
        LoadDataEamissingstock(maxRows)
    End Sub

    ''' <summary>
    ''' Same query shapes with no WHERE clause, so no parameter is added.
    ''' </summary>
    Private Sub ScanStartEamissingstock(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString44 & _
                    "  FROM ([eaMissingStock] TM1 WITH (NOLOCK) INNER JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID])" & _
                    m_WhereString & " ORDER BY TM1.[MissingStockID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString44 & ", ROW_NUMBER() OVER " & _
                    " ( " & _
                    " ORDER BY" & _
                    " TM1.[MissingStockID] ) AS DK_PAGENUM " & _
                    "  FROM ([eaMissingStock] TM1 WITH (NOLOCK) INNER JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID]) " & _
                    m_WhereString & " )" & _
                    " AS DK_PAGE " & "WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString44 & _
                " FROM ([eaMissingStock] TM1 WITH (NOLOCK) INNER JOIN [eaAsset] T2 WITH (NOLOCK) ON T2.[AssetID] = TM1.[AssetID])" & _
                m_WhereString & " ORDER BY TM1.[MissingStockID] "
        End If

        cmeaMissingStockSelect5 = connDefault.GetCommand(scmdbuf, False)

        eaMissingStockSelect5 = cmeaMissingStockSelect5.FetchData()
        RcdFound44 = 0

        ScanLoadEamissingstock()
        LoadDataEamissingstock(maxRows)

    End Sub

    ''' <summary>
    ''' Advances the shared reader and loads the next record. At the end of the data HasMoreRows
    ''' becomes False and RcdFound44 stays 0, which ends the loop in LoadDataEamissingstock.
    ''' </summary>
    Private Sub ScanNextEamissingstock()
        cmeaMissingStockSelect5.HasMoreRows = eaMissingStockSelect5.Read()
        RcdFound44 = 0
        ScanLoadEamissingstock()
    End Sub

    ''' <summary>
    ''' Copies the reader's current record into roweaMissingStock by ordinal and sets RcdFound44 to
    ''' 1. When there is no current record, the row is left untouched.
    ''' </summary>
    Private Sub ScanLoadEamissingstock()

        Gx_mode = System.Data.StatementType.Select

        If cmeaMissingStockSelect5.HasMoreRows Then
            RcdFound44 = 1
            roweaMissingStock("MissingStockID") = (dsDefault.Db.GetInt64(eaMissingStockSelect5, 0))
            roweaMissingStock("AssetNo") = (dsDefault.Db.GetString(eaMissingStockSelect5, 1))
            roweaMissingStock("MissingStockLocationID") = (dsDefault.Db.GetInt32(eaMissingStockSelect5, 2))
            roweaMissingStock("AssetID") = (dsDefault.Db.GetInt64(eaMissingStockSelect5, 3))
            roweaMissingStock("AssetNo") = (dsDefault.Db.GetString(eaMissingStockSelect5, 1))
        End If
    End Sub
    ''' <summary>
    ''' Closes the scan reader. LoadDataEamissingstock calls it whether or not any row was read.
    ''' </summary>
    Private Sub ScanEndEamissingstock()
        eaMissingStockSelect5.Close()
    End Sub

    ''' <summary>
    ''' Raises Updating with the current row and Gx_mode, after the checks and before the SQL
    ''' statement.
    ''' </summary>
    Private Sub AfterConfirmEamissingstock()
        OneaMissingStockUpdating(New eaMissingStockEventArgs(roweaMissingStock, Gx_mode))
    End Sub

    Private Sub CreateNewRowEamissingstock()
        roweaMissingStock = eaMissingStockSet.eaMissingStock.NeweaMissingStockRow()
    End Sub

    ''' <summary>
    ''' A blank row must exist before the scan, because ScanLoadEamissingstock writes into
    ''' roweaMissingStock. BeginLoadData suspends notifications, index upkeep and constraints while
    ''' rows are added, and EndLoadData resumes them. EnforceConstraints is then set back to the
    ''' value saved here.
    ''' </summary>
    Private Sub LoadChildEamissingstock(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowEamissingstock()
        Dim eachConstraintEnabled As Boolean = eaMissingStockSet.EnforceConstraints
        eaMissingStockSet.eaMissingStock.BeginLoadData()
        ScanStartEamissingstock(startRow, maxRows)
        eaMissingStockSet.eaMissingStock.EndLoadData()
        eaMissingStockSet.EnforceConstraints = eachConstraintEnabled
    End Sub

    ''' <summary>
    ''' Adds the scanned rows to the table. Each pass adds the filled row, creates a blank one and
    ''' reads the next record into it. The blank row created after the last record is never added.
    ''' Afterwards RcdFound44 is 1 if anything was added, and roweaMissingStock points at the last
    ''' row in the table.
    ''' </summary>
    Private Sub LoadDataEamissingstock(ByVal maxRows As Integer)
        Dim maxitems As Int32 = 0
        If RcdFound44 <> 0 Then
            ScanLoadEamissingstock()
            ' maxitems counts the rows added, and the loop also stops when it equals maxRows. With
            ' maxRows -1 the count never equals it, so every record the query returns is added.
            Do While RcdFound44 <> 0 AndAlso Not maxitems = maxRows
                maxitems += 1
                LoadRowEamissingstock()
                CreateNewRowEamissingstock()
                ScanNextEamissingstock()
            Loop
        End If
        If maxitems > 0 Then
            RcdFound44 = 1
        End If
        ScanEndEamissingstock()
        If eaMissingStockSet.eaMissingStock.Count > 0 Then
            roweaMissingStock = eaMissingStockSet.eaMissingStock.Item(eaMissingStockSet.eaMissingStock.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Loads by key inside BeginLoadData and EndLoadData, then restores EnforceConstraints. The
    ''' detached row that carried the key parameter is overwritten by the first fetched record and
    ''' becomes the first row added.
    ''' </summary>
    Private Sub LoadByMissingStockID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim eachConstraintEnabled As Boolean = eaMissingStockSet.EnforceConstraints
        eaMissingStockSet.eaMissingStock.BeginLoadData()
        ScanByMissingStockID(startRow, maxRows)
        eaMissingStockSet.eaMissingStock.EndLoadData()
        eaMissingStockSet.EnforceConstraints = eachConstraintEnabled
        If eaMissingStockSet.eaMissingStock.Count > 0 Then
            roweaMissingStock = eaMissingStockSet.eaMissingStock.Item(eaMissingStockSet.eaMissingStock.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Same loading frame as LoadByMissingStockID, filtered by the AssetID held in the current row.
    ''' </summary>
    Private Sub LoadByAssetID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim eachConstraintEnabled As Boolean = eaMissingStockSet.EnforceConstraints
        eaMissingStockSet.eaMissingStock.BeginLoadData()
        ScanByAssetID(startRow, maxRows)
        eaMissingStockSet.eaMissingStock.EndLoadData()
        eaMissingStockSet.EnforceConstraints = eachConstraintEnabled
        If eaMissingStockSet.eaMissingStock.Count > 0 Then
            roweaMissingStock = eaMissingStockSet.eaMissingStock.Item(eaMissingStockSet.eaMissingStock.Count - 1)
        End If
    End Sub
    Private Sub AddRowEamissingstock()
        eaMissingStockSet.eaMissingStock.AddeaMissingStockRow(roweaMissingStock)
    End Sub
#End Region

#Region "OneeaMissingStockUpdated"
    Private Sub OneaMissingStockUpdated(ByVal e As eaMissingStockEventArgs)
        If eaMissingStockUpdatedEvent Is Nothing Then

        Else
            RaiseEvent eaMissingStockUpdated(Me, e)
        End If
    End Sub
#End Region

#Region "OneeaMissingStockUpdating"
    Private Sub OneaMissingStockUpdating(ByVal e As eaMissingStockEventArgs)
        If eaMissingStockUpdatingEvent Is Nothing Then

        Else
            RaiseEvent eaMissingStockUpdating(Me, e)
        End If
    End Sub
#End Region

#Region "Cleanup"
    ''' <summary>
    ''' Disposes the DataStore built by InitializeMembers. The fill, count and update methods call
    ''' it from Finally blocks.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
#End Region

#Region "InitializeComponent"

    ''' <summary>
    ''' Resets the per-operation fields, so no row state or count carries over from a previous call.
    ''' The boxed originals start as plain Objects until ReadRowEamissingstock replaces them. An
    ''' explicitly set Transaction is kept; otherwise the transaction stored in the thread's named
    ''' slot, if any, is used.
    ''' </summary>
    Private Sub Initialize()
        'Constructor section for building the connection string, commands, and parameters.

        'Initial resource manager
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        ' The table display names used in error messages come from the Tables resources of this
        ' assembly.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        ' Initializing
        RcdFound44 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__MissingStockLocationIDOriginal = New Object()
        m__AssetIDOriginal = New Object()
        IsModified = 0
        m_WhereString = ""


        'DeklaritTransaction
        If Transaction Is Nothing Then
            Dim slot As LocalDataStoreSlot = System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)
            Transaction = CType(System.Threading.Thread.GetData(slot), IDbTransaction)
        End If

    End Sub

#End Region


#Region "eaMissingStockEventArgs"
    ''' <summary>
    ''' Carries the affected row and the statement kind to Updating and Updated handlers. A handler
    ''' can replace Row, but the adapter does not read it back after raising the event.
    ''' </summary>
    Public Class eaMissingStockEventArgs
        Inherits EventArgs
        Private m_eaMissingStockRow As eaMissingStockDataSet.eaMissingStockRow
        Private m_statementType As StatementType

        Public Sub New(ByVal row As eaMissingStockDataSet.eaMissingStockRow, ByVal statementType As StatementType)
            m_eaMissingStockRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As eaMissingStockDataSet.eaMissingStockRow
            Get
                Return m_eaMissingStockRow
            End Get
            Set(ByVal Value As eaMissingStockDataSet.eaMissingStockRow)
                m_eaMissingStockRow = Value
            End Set
        End Property
    End Class
#End Region

#Region "eaMissingStockNotFoundException"
    ''' <summary>
    ''' Thrown by Fill when no record has the requested MissingStockID. The protected constructor
    ''' lets serialization rebuild the exception.
    ''' </summary>
    <Serializable()> _
    Public Class eaMissingStockNotFoundException
        Inherits DataNotFoundException

        ' Inherited constructors
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
#End Region

#Region "eaAssetForeignKeyNotFoundException"
    ''' <summary>
    ''' Thrown by CheckExtendedTableEamissingstock when the row's AssetID has no eaAsset row. Its
    ''' constructors only forward to the base class.
    ''' </summary>
    <Serializable()> _
    Public Class eaAssetForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        ' Inherited constructors
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
#End Region

#Region "eaMissingStockDataLockedException"
    ''' <summary>
    ''' Thrown when the UPDLOCK read in CheckOptimisticConcurrencyEamissingstock reports the row as
    ''' locked.
    ''' </summary>
    <Serializable()> _
    Public Class eaMissingStockDataLockedException
        Inherits DataLockedException

        ' Inherited constructors
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
#End Region

#Region "eaMissingStockDataChangedException"
    ''' <summary>
    ''' Thrown when the stored row has vanished or its location or asset differs from the original
    ''' values.
    ''' </summary>
    <Serializable()> _
    Public Class eaMissingStockDataChangedException
        Inherits DataChangedException

        ' Inherited constructors
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                          ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
#End Region

End Class
