' Loads rows of the SQL Server table xAddressTypes into a typed xAddressTypesDataSet and writes
' the dataset's changes back, exposing both IDataAdapter and its own adapter interface. Each
' public entry point builds a fresh data store through InitializeMembers, opens a connection, runs
' its commands and disposes the store in Cleanup. The private helpers share the cursor row
' rowxAddressTypes, the statement mode Gx_mode, the found flag RcdFound12 and the open select
' reader. Reads build a SELECT string (plain, TOP n or ROW_NUMBER page), then copy each reader row
' into a new row and add it to the table. Update saves all changed rows in one transaction,
' re-checks each row against the database under an update lock, and raises Updating and Updated
' events around each INSERT, UPDATE or DELETE.
Option Strict On
Option Explicit On
Imports System.Globalization
Imports Deklarit.Data
Imports Deklarit.Utils

Public Class xAddressTypesDataAdapter
    Implements System.Data.IDataAdapter, IxAddressTypesDataAdapter
    ''' <summary>
    ''' The dataset being filled or saved. Each entry point points it at the caller's dataset after
    ''' InitializeMembers has replaced it with an empty one, so the helpers write into the caller's
    ''' tables.
    ''' </summary>
    Private xAddressTypesSet As xAddressTypesDataSet
    ''' <summary>
    ''' The transaction passed to GetReadWriteConnection. When it is Nothing, Initialize fills it
    ''' from the thread's named data slot, and the value then stays set for later calls on this
    ''' instance.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' The shared cursor row. It is the key row in FillByAddressTypeID, a scratch row being filled
    ''' during a scan, and the row being saved during Update.
    ''' </summary>
    Private rowxAddressTypes As xAddressTypesDataSet.xAddressTypesRow
    ''' <summary>
    ''' Built lazily by GetFillParameters. Once it exists, Fill(dataSet) reads an AddressTypeID from
    ''' its first entry and loads only that record instead of the whole table.
    ''' </summary>
    Private fillDataParameters() As System.Data.Common.DbParameter

    ''' <summary>
    ''' Must run before any connection is requested, because it creates the DataStore that Cleanup
    ''' disposes. It also resets xAddressTypesSet to an empty dataset, so callers reassign that
    ''' field afterwards.
    ''' </summary>
    Private Sub InitializeMembers()
        xAddressTypesSet = New xAddressTypesDataSet
        Initialize()
        ' The last argument is the same slot name Initialize reads the ambient transaction from.
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, ZenlaRix.DeklaritTransaction.TransactionSlotName)

    End Sub

    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return (daCurrentTransaction)
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Always reports Passthrough. A value assigned here is not stored.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return (System.Data.MissingMappingAction.Passthrough)
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore. A value assigned here is not stored.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return (System.Data.MissingSchemaAction.Ignore)
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property

    ''' <summary>
    ''' A new, empty collection is returned on every call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim maps As New System.Data.Common.DataTableMappingCollection
            Return (maps)
        End Get
    End Property

    ''' <summary>
    ''' No database access happens here. The tables already in dataSet are copied into an array, and
    ''' schemaType is not consulted. A dataset with no tables gives add(-1), a zero-length array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim add(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(add, 0)
        Return (add)
    End Function

    ''' <summary>
    ''' These two overloads take the key from a record's AddressTypeID column. A DBNull there makes
    ''' CLng throw before any query runs.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As xAddressTypesDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        Return (Fill(dataSet, CLng(dataRecord("AddressTypeID"))))
    End Function

    Public Overridable Function Fill(ByVal dataSet As xAddressTypesDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
        Return (Fill(dataSet, CLng(dataRecord("AddressTypeID"))))
    End Function

    ''' <summary>
    ''' Unlike FillByAddressTypeID, which returns False, this throws xAddressTypesNotFoundException
    ''' when no row matches. The message is the "inex" resource formatted with the table's display
    ''' name. The return value is 0, not a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As xAddressTypesDataSet, ByVal addressTypeID As Long) As Integer Implements IxAddressTypesDataAdapter.Fill
        If (Not FillByAddressTypeID(dataSet, addressTypeID)) Then
            Throw New xAddressTypesNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("xAddressTypes")))
        End If
        Return (0)
    End Function

    Public Overridable Function Fill(ByVal dataSet As xAddressTypesDataSet) As Integer Implements IxAddressTypesDataAdapter.Fill
        If (Not fillDataParameters Is Nothing) Then
            ' The first parameter's Value is turned into text and parsed as a Long. An unset Value
            ' therefore throws before any connection is opened.
            Fill(dataSet, Long.Parse(fillDataParameters(0).Value.ToString))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                xAddressTypesSet = dataSet
                ' Start row 0 and maxRows -1 produce the unbounded SELECT, so the whole table is
                ' loaded in AddressTypeID order.
                LoadChildXaddresstypes(0, -1)
                ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not write
                ' them back.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return (0)
    End Function

    ''' <summary>
    ''' Returns whether a row with the key exists, adding it to the dataset when it does.
    ''' </summary>
    Public Overridable Function FillByAddressTypeID(ByVal dataSet As xAddressTypesDataSet, ByVal addressTypeID As Long) As Boolean Implements IxAddressTypesDataAdapter.FillByAddressTypeID
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        xAddressTypesSet = dataSet

        'Initialize the row with the key values
        rowxAddressTypes = xAddressTypesSet.xAddressTypes.NewxAddressTypesRow
        rowxAddressTypes.AddressTypeID = addressTypeID

        Try
            LoadByAddressTypeID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' RcdFound12 is left by LoadDataXaddresstypes. For example, key 7 with no matching row
        ' means HasMoreRows is false, RcdFound12 stays 0, False is returned and the table is
        ' unchanged. The field is still readable after Cleanup has disposed the store.
        If RcdFound12 = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' A typed dataset is filled directly. Any other dataset gets a temporary typed dataset that is
    ''' filled and then merged into it.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IxAddressTypesDataAdapter.Fill
        xAddressTypesSet = TryCast(dataSet, xAddressTypesDataSet)
        If xAddressTypesSet Is Nothing = False Then
            ' xAddressTypesSet is declared as the typed dataset, so this call binds to the typed
            ' Fill overload rather than calling this method again.
            Return (Fill(xAddressTypesSet))
        Else
            xAddressTypesSet = New xAddressTypesDataSet
            Fill(xAddressTypesSet)
            dataSet.Merge(xAddressTypesSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' startRow is the number of rows to skip and maxRows is the page size. Rows are appended to
    ''' whatever the table already holds.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As xAddressTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IxAddressTypesDataAdapter.FillPage
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        xAddressTypesSet = dataSet
        Try
            LoadChildXaddresstypes(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return (0)
    End Function

    ''' <summary>
    ''' Opens a store only for the count query, and disposes it even when the query throws.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IxAddressTypesDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' NOLOCK reads without waiting on other transactions' locks, so the count can include
        ' uncommitted rows.
        cmxAddressTypesSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [xAddressTypes] WITH (NOLOCK) ", False)
        xAddressTypesSelect1 = cmxAddressTypesSelect1.FetchData()
        ' A DBNull first column is treated as zero rows.
        If xAddressTypesSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = xAddressTypesSelect1.GetInt32(0)
        End If
        xAddressTypesSelect1.Close()
        Return (recordCount)
    End Function

    ''' <summary>
    ''' Lazily creates one Int64 parameter named AddressTypeID through the SqlClient provider
    ''' factory. The same array is returned on every call, so setting its Value changes what
    ''' Fill(dataSet) loads.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dbpf As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim addressTypeIDParameter As System.Data.Common.DbParameter
            addressTypeIDParameter = dbpf.CreateParameter()
            addressTypeIDParameter.ParameterName = "AddressTypeID"
            addressTypeIDParameter.DbType = System.Data.DbType.Int64
            fillDataParameters = New System.Data.Common.DbParameter() {addressTypeIDParameter}
        End If
        Return (fillDataParameters)
    End Function

    ''' <summary>
    ''' Writes every changed row of a typed dataset in a single transaction and returns 0.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IxAddressTypesDataAdapter.Update
        InitializeMembers()
        xAddressTypesSet = TryCast(dataSet, xAddressTypesDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If xAddressTypesSet Is Nothing = False Then
            Try
                ' One transaction covers all rows, so a failure on any row undoes the statements
                ' already run for earlier rows.
                connDefault.BeginTransaction()
                Dim xAddressTypesDataSetRowVersion As xAddressTypesDataSet.xAddressTypesRow
                For Each xAddressTypesDataSetRowVersion In xAddressTypesSet.xAddressTypes
                    rowxAddressTypes = xAddressTypesDataSetRowVersion
                    ' Rows the helper does not report as changed are skipped, so no SQL runs for
                    ' them.
                    If Deklarit.Data.Helpers.IsRowChanged(rowxAddressTypes) Then
                        ' Must run before choosing the statement. It sets Gx_mode, captures the
                        ' original values for the concurrency check, and sets _Gxremove. For a
                        ' deleted row it swaps in a clone, because the current version of a
                        ' deleted DataRow cannot be read.
                        ReadRowXaddresstypes()
                        If (rowxAddressTypes.RowState = DataRowState.Added) Then
                            InsertXaddresstypes()
                        ElseIf (_Gxremove) Then
                            Delete()
                        Else
                            UpdateXaddresstypes()
                        End If
                    End If
                Next xAddressTypesDataSetRowVersion
                ' Changes are committed before AcceptChanges, so the dataset is marked clean only
                ' after the database has accepted every row.
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch e As System.Exception
                connDefault.Rollback()
                Throw (e)
            Finally
                Cleanup()
            End Try
        Else
            ' A dataset that is not xAddressTypesDataSet is rejected with the "nulldset" message,
            ' and no SQL is run.
            Cleanup()
            Throw (New System.ArgumentException(resourceManager.GetString("nulldset")))
        End If
        Return (0)
    End Function

    Private Sub LoadRowXaddresstypes()
        AddRowXaddresstypes()
    End Sub

    ''' <summary>
    ''' Reset to 0 by EndLevelXaddresstypes after each write.
    ''' </summary>
    Private IsModified As Short
    Private scmdbuf As String
    Private recordCount As Integer
    ''' <summary>
    ''' True while the row being saved is a deleted row. This makes Update call Delete instead of
    ''' UpdateXaddresstypes.
    ''' </summary>
    Private _Gxremove As Boolean
    Private m_WhereString As String
    ''' <summary>
    ''' Original column values used by CheckOptimisticConcurrencyXaddresstypes to detect changes
    ''' made by others since the row was loaded.
    ''' </summary>
    Private m__AddressTypeNameOriginal As Object
    Private m__AddressTypeShowOriginal As Object


    Private Sub ReadRowXaddresstypes()
        ' Gx_mode is taken from the row state. It is later passed to the concurrency check and to
        ' the Updating event.
        Gx_mode = Mode.FromRowState(rowxAddressTypes.RowState)
        If (rowxAddressTypes.RowState <> DataRowState.Added) Then
            ' Modified and deleted rows compare their Original version, the values as loaded,
            ' against the database.
            m__AddressTypeNameOriginal = rowxAddressTypes("AddressTypeName", DataRowVersion.Original)
            m__AddressTypeShowOriginal = rowxAddressTypes("AddressTypeShow", DataRowVersion.Original)
        Else
            ' Added rows have no Original version, so their current values are stored. These
            ' copies are compared only when Gx_mode is not Insert.
            m__AddressTypeNameOriginal = rowxAddressTypes("AddressTypeName")
            m__AddressTypeShowOriginal = rowxAddressTypes("AddressTypeShow")
        End If
        _Gxremove = rowxAddressTypes.RowState = DataRowState.Deleted
        If _Gxremove Then
            ' The clone carries the original values, so the key and the columns can still be read
            ' for the DELETE and for the events.
            rowxAddressTypes = CType(DataSetUtil.CloneOriginalDataRow(rowxAddressTypes), ZenlaRix.xAddressTypesDataSet.xAddressTypesRow)

        End If
    End Sub

    ''' <summary>
    ''' 1 when the last read or scan produced a row, otherwise 0.
    ''' </summary>
    Private RcdFound12 As Short

    Private cmxAddressTypesSelect1 As ReadWriteCommand
    Private xAddressTypesSelect1 As System.Data.IDataReader
    Private cmxAddressTypesSelect4 As ReadWriteCommand
    Private xAddressTypesSelect4 As System.Data.IDataReader
    ''' <summary>
    ''' Column list shared by every scan query, using alias TM1. Its order matches the ordinals 0, 1
    ''' and 2 read in ScanLoadXaddresstypes.
    ''' </summary>
    Private ReadOnly m_SelectString12 As String = "TM1.[AddressTypeID], TM1.[AddressTypeName], TM1.[AddressTypeShow]"
    Private Gx_mode As System.Data.StatementType
    ''' <summary>
    ''' Save slot used to override Gx_mode temporarily and then restore it.
    ''' </summary>
    Private sMode12 As System.Data.StatementType

    ''' <summary>
    ''' Reads the row whose key is in rowxAddressTypes and copies its columns into that row.
    ''' RcdFound12 is set to 1 when the row exists and 0 when it does not.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim cmPrimaryKey As ReadWriteCommand
        Dim xAddressTypesPrimaryKey As System.Data.IDataReader
        cmPrimaryKey = connDefault.GetCommand("SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WITH (NOLOCK) WHERE [AddressTypeID] = @AddressTypeID ", False)
        ' Parameters are added only when the command has none. A command that comes back with its
        ' parameters already in place is therefore not given a second set.
        If cmPrimaryKey.IDbCommand.Parameters.Count = 0 Then
            cmPrimaryKey.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeID", System.Data.DbType.Int64))
        End If
        cmPrimaryKey.SetParameter(0, rowxAddressTypes("AddressTypeID"))
        xAddressTypesPrimaryKey = cmPrimaryKey.FetchData()
        If cmPrimaryKey.HasMoreRows Then
            RcdFound12 = 1
            rowxAddressTypes("AddressTypeID") = dsDefault.Db.GetInt64(xAddressTypesPrimaryKey, 0)
            rowxAddressTypes("AddressTypeName") = dsDefault.Db.GetString(xAddressTypesPrimaryKey, 1)
            rowxAddressTypes("AddressTypeShow") = dsDefault.Db.GetBoolean(xAddressTypesPrimaryKey, 2)
            sMode12 = Gx_mode
            Gx_mode = System.Data.StatementType.Select
            'Load extended, aggregate, etc. ... variables
            Gx_mode = sMode12
        Else
            RcdFound12 = 0
        End If
        xAddressTypesPrimaryKey.Close()

    End Sub

    ''' <summary>
    ''' Skipped for inserts. For updates and deletes it re-reads the row and throws when the row is
    ''' locked, missing, or differs from the loaded values. For example, a row loaded with name Home
    ''' but now holding Work in the database throws xAddressTypesDataChangedException, and Update
    ''' then rolls back.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyXaddresstypes()
        If (Gx_mode <> System.Data.StatementType.Insert) Then
            Dim cmOptimisticCC As ReadWriteCommand
            Dim xAddressTypesOptimisticCC As System.Data.IDataReader
            ' UPDLOCK keeps an update lock on the row until the transaction ends, so the row
            ' cannot change between this check and the write that follows.
            cmOptimisticCC = connDefault.GetCommand("SELECT [AddressTypeID], [AddressTypeName], [AddressTypeShow] FROM [xAddressTypes] WITH (UPDLOCK) WHERE [AddressTypeID] = @AddressTypeID ", False)
            If cmOptimisticCC.IDbCommand.Parameters.Count = 0 Then
                cmOptimisticCC.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeID", System.Data.DbType.Int64))
            End If
            cmOptimisticCC.SetParameter(0, rowxAddressTypes("AddressTypeID"))
            xAddressTypesOptimisticCC = cmOptimisticCC.FetchData()
            If cmOptimisticCC.Locked Then
                xAddressTypesOptimisticCC.Close()
                Throw New xAddressTypesDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("xAddressTypes")))
            End If
            ' OrElse short-circuits, so the reader's columns are read only when a row was
            ' returned. Names are compared as strings, and the flag through the boxed Boolean's
            ' Equals.
            If (cmOptimisticCC.HasMoreRows = False) OrElse ((StringUtil.ObjectStringEquals(m__AddressTypeNameOriginal, dsDefault.Db.GetString(xAddressTypesOptimisticCC, 1)) = False) OrElse (m__AddressTypeShowOriginal.Equals(dsDefault.Db.GetBoolean(xAddressTypesOptimisticCC, 2)) = False)) Then
                xAddressTypesOptimisticCC.Close()

                Throw New xAddressTypesDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("xAddressTypes")))
            End If
            xAddressTypesOptimisticCC.Close()
        End If
    End Sub

    Private Sub InsertXaddresstypes()
        ' Gx_mode is Insert here, so the concurrency check returns without querying.
        CheckOptimisticConcurrencyXaddresstypes()
        ' The Updating event fires before the parameters are bound from the row. Changes a handler
        ' makes to the row's fields are therefore what gets inserted.
        AfterConfirmXaddresstypes()
        Dim cmInsert As ReadWriteCommand
        Dim xAddressTypesInsert As System.Data.IDataReader
        ' AddressTypeID is left out because the database assigns it. SCOPE_IDENTITY returns
        ' numeric(38,0), which is why the value is read with GetDecimal and then converted to
        ' Int64.
        cmInsert = connDefault.GetCommand("INSERT INTO [xAddressTypes] ([AddressTypeName], [AddressTypeShow]) VALUES (@AddressTypeName, @AddressTypeShow); SELECT SCOPE_IDENTITY()", False)
        If cmInsert.IDbCommand.Parameters.Count = 0 Then
            cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeName", System.Data.DbType.String, 50))
            cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeShow", System.Data.DbType.Boolean))
        End If
        cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.SetIdentityValue
        cmInsert.SetParameter(0, rowxAddressTypes("AddressTypeName"))
        cmInsert.SetParameter(1, rowxAddressTypes("AddressTypeShow"))
        xAddressTypesInsert = cmInsert.FetchData()
        ' The generated key is written back into the dataset row, so callers see it once Update
        ' returns.
        rowxAddressTypes.AddressTypeID = Convert.ToInt64(xAddressTypesInsert.GetDecimal(0))
        xAddressTypesInsert.Close()
        ' Updated fires inside the transaction, before commit. A later row's failure can still
        ' roll back a write that handlers have already seen.
        OnxAddressTypesUpdated(New xAddressTypesEventArgs(rowxAddressTypes, System.Data.StatementType.Insert))
        EndLevelXaddresstypes()
    End Sub

    Private Sub UpdateXaddresstypes()
        CheckOptimisticConcurrencyXaddresstypes()
        AfterConfirmXaddresstypes()
        'Update record
        Dim cmUpdate As ReadWriteCommand
        ' Only the key is matched here. Detecting changes by others was done by the locked read in
        ' the concurrency check.
        cmUpdate = connDefault.GetCommand("UPDATE [xAddressTypes] SET [AddressTypeName]=@AddressTypeName, [AddressTypeShow]=@AddressTypeShow " & "" & " WHERE [AddressTypeID] = @AddressTypeID", False)
        If cmUpdate.IDbCommand.Parameters.Count = 0 Then
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeName", System.Data.DbType.String, 50))
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeShow", System.Data.DbType.Boolean))
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeID", System.Data.DbType.Int64))
        End If
        cmUpdate.SetParameter(0, rowxAddressTypes("AddressTypeName"))
        cmUpdate.SetParameter(1, rowxAddressTypes("AddressTypeShow"))
        cmUpdate.SetParameter(2, rowxAddressTypes("AddressTypeID"))
        cmUpdate.ExecuteStmt()
        OnxAddressTypesUpdated(New xAddressTypesEventArgs(rowxAddressTypes, System.Data.StatementType.Update))
        EndLevelXaddresstypes()
    End Sub

    Private Sub Delete()

        ' Forcing Delete makes the concurrency check run and makes the Updating event report
        ' Delete.
        Gx_mode = System.Data.StatementType.Delete
        CheckOptimisticConcurrencyXaddresstypes()
        AfterConfirmXaddresstypes()
        'Delete record
        Dim cmDelete As ReadWriteCommand
        cmDelete = connDefault.GetCommand("DELETE FROM [xAddressTypes] " & " WHERE [AddressTypeID] = @AddressTypeID", False)
        If cmDelete.IDbCommand.Parameters.Count = 0 Then
            cmDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeID", System.Data.DbType.Int64))
        End If
        ' After execution ForeignKeyError is checked. When it is set,
        ' CheckDeleteErrorsXaddresstypes looks for a referencing xAddresses row.
        cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.ForeignKey
        cmDelete.SetParameter(0, rowxAddressTypes("AddressTypeID"))
        cmDelete.ExecuteStmt()
        If (cmDelete.ForeignKeyError) Then
            CheckDeleteErrorsXaddresstypes()

        End If
        OnxAddressTypesUpdated(New xAddressTypesEventArgs(rowxAddressTypes, System.Data.StatementType.Delete))
        ' Marks the row held in rowxAddressTypes, the clone made in ReadRowXaddresstypes, as
        ' deleted.
        rowxAddressTypes.Delete()
        sMode12 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete
        EndLevelXaddresstypes()
        Gx_mode = sMode12

    End Sub

    ''' <summary>
    ''' Looks for any xAddresses row that still uses this type. If one exists it throws
    ''' xAddressesInvalidDeleteException with the "del" message formatted with "xAddresses". If none
    ''' exists it returns, and Delete carries on to the Updated event.
    ''' </summary>
    Private Sub CheckDeleteErrorsXaddresstypes()
        Dim cmChildFind As ReadWriteCommand
        Dim xAddressesChildFind As System.Data.IDataReader
        cmChildFind = connDefault.GetCommand("SELECT TOP 1 [AddressID] FROM [xAddresses] WITH (NOLOCK) WHERE [AddressTypeID] = @AddressTypeID ", False)
        If cmChildFind.IDbCommand.Parameters.Count = 0 Then
            cmChildFind.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeID", System.Data.DbType.Int64))
        End If
        cmChildFind.SetParameter(0, rowxAddressTypes("AddressTypeID"))
        xAddressesChildFind = cmChildFind.FetchData()
        If cmChildFind.HasMoreRows Then
            xAddressesChildFind.Close()

            Throw New xAddressesInvalidDeleteException(String.Format(resourceManager.GetString("del"), "xAddresses"))
        End If
        xAddressesChildFind.Close()
    End Sub

    Private Sub EndLevelXaddresstypes()
        IsModified = 0
    End Sub

    ''' <summary>
    ''' Same three query shapes as ScanStartXaddresstypes, restricted to the key held in
    ''' rowxAddressTypes. FillByAddressTypeID passes 0 and -1, which gives the plain SELECT with
    ''' this WHERE clause.
    ''' </summary>
    Private Sub ScanByAddressTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[AddressTypeID] = @AddressTypeID"
        If (maxRows >= 0) Then
            If startRow = 0 Then
                ' Page starting at the first row. For example, maxRows 5 gives SELECT TOP 5, and
                ' maxRows 0 gives TOP 0, which returns no rows.
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString12 & "  FROM [xAddressTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressTypeID]"
            Else
                ' Later pages number rows in key order. For example, startRow 20 and maxRows 10
                ' give DK_PAGENUM BETWEEN 21 AND 30. The extra DK_PAGENUM column is never read,
                ' because loading uses ordinals 0 to 2.
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString12 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AddressTypeID] ) AS DK_PAGENUM   FROM [xAddressTypes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString12 & " FROM [xAddressTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressTypeID] "
        End If
        cmxAddressTypesSelect4 = connDefault.GetCommand(scmdbuf, False)
        If cmxAddressTypesSelect4.IDbCommand.Parameters.Count = 0 Then
            cmxAddressTypesSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeID", System.Data.DbType.Int64))
        End If
        cmxAddressTypesSelect4.SetParameter(0, rowxAddressTypes("AddressTypeID"))
        xAddressTypesSelect4 = cmxAddressTypesSelect4.FetchData()
        ' Cleared so that only ScanLoadXaddresstypes, seeing a first row, can set it.
        RcdFound12 = 0
        ScanLoadXaddresstypes()
        LoadDataXaddresstypes(maxRows)
    End Sub

    ''' <summary>
    ''' Builds the unfiltered query for the whole table or one page, opens its reader and loads the
    ''' rows. Its query shapes match ScanByAddressTypeID.
    ''' </summary>
    Private Sub ScanStartXaddresstypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        If (maxRows >= 0) Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString12 & "  FROM [xAddressTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressTypeID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString12 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AddressTypeID] ) AS DK_PAGENUM   FROM [xAddressTypes] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString12 & " FROM [xAddressTypes] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AddressTypeID] "
        End If
        cmxAddressTypesSelect4 = connDefault.GetCommand(scmdbuf, False)
        xAddressTypesSelect4 = cmxAddressTypesSelect4.FetchData()
        RcdFound12 = 0
        ScanLoadXaddresstypes()
        LoadDataXaddresstypes(maxRows)
    End Sub


    Private Sub ScanNextXaddresstypes()
        ' The result of Read is stored in HasMoreRows, so ScanLoadXaddresstypes sees the end of
        ' the data.
        cmxAddressTypesSelect4.HasMoreRows = xAddressTypesSelect4.Read()
        RcdFound12 = 0
        ScanLoadXaddresstypes()
    End Sub

    ''' <summary>
    ''' Copies the reader's current row into rowxAddressTypes by column ordinal, and sets RcdFound12
    ''' to 1 when a row was available.
    ''' </summary>
    Private Sub ScanLoadXaddresstypes()
        Gx_mode = System.Data.StatementType.Select
        If cmxAddressTypesSelect4.HasMoreRows Then
            RcdFound12 = 1
            rowxAddressTypes("AddressTypeID") = dsDefault.Db.GetInt64(xAddressTypesSelect4, 0)
            rowxAddressTypes("AddressTypeName") = dsDefault.Db.GetString(xAddressTypesSelect4, 1)
            rowxAddressTypes("AddressTypeShow") = dsDefault.Db.GetBoolean(xAddressTypesSelect4, 2)
        End If
    End Sub

    Private Sub ScanEndXaddresstypes()
        xAddressTypesSelect4.Close()
    End Sub

    ''' <summary>
    ''' Raises Updating after the concurrency check and before the SQL runs. An exception thrown by
    ''' a handler reaches Update's Catch and rolls the transaction back.
    ''' </summary>
    Private Sub AfterConfirmXaddresstypes()
        OnxAddressTypesUpdating(New xAddressTypesEventArgs(rowxAddressTypes, Gx_mode))
    End Sub

    Private Sub CreateNewRowXaddresstypes()
        rowxAddressTypes = xAddressTypesSet.xAddressTypes.NewxAddressTypesRow
    End Sub

    ''' <summary>
    ''' Starts from a fresh row and loads with BeginLoadData, which suspends notifications, index
    ''' maintenance and constraints until EndLoadData. EnforceConstraints is captured first and
    ''' restored afterwards, leaving it as the caller had it.
    ''' </summary>
    Private Sub LoadChildXaddresstypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowXaddresstypes()
        Dim enforce As Boolean = xAddressTypesSet.EnforceConstraints
        xAddressTypesSet.xAddressTypes.BeginLoadData()
        ScanStartXaddresstypes(startRow, maxRows)
        xAddressTypesSet.xAddressTypes.EndLoadData()
        xAddressTypesSet.EnforceConstraints = enforce
    End Sub

    ''' <summary>
    ''' Adds the current row, creates a fresh one, and advances, repeating until the reader ends or
    ''' maxRows rows have been added. With maxRows -1 the count never equals it, so every row is
    ''' read. With maxRows 2 and five matching rows, two are added.
    ''' </summary>
    Private Sub LoadDataXaddresstypes(ByVal maxRows As Integer)
        Dim count As Integer = 0
        If RcdFound12 <> 0 Then
            ScanLoadXaddresstypes()
            While RcdFound12 <> 0 AndAlso count <> maxRows
                count = count + 1
                LoadRowXaddresstypes()
                CreateNewRowXaddresstypes()
                ScanNextXaddresstypes()
            End While
        End If
        ' When the loop ends because the data ran out, RcdFound12 is 0. It is set back to 1 so
        ' callers can tell that rows were loaded.
        If count > 0 Then
            RcdFound12 = 1
        End If
        ScanEndXaddresstypes()
        If xAddressTypesSet.xAddressTypes.Count > 0 Then
            ' Leaves the cursor on the table's last row, which may be a row that was there before
            ' this load.
            rowxAddressTypes = xAddressTypesSet.xAddressTypes(xAddressTypesSet.xAddressTypes.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Unlike LoadChildXaddresstypes, no new row is created here, because rowxAddressTypes already
    ''' holds the key row that the scan fills and adds.
    ''' </summary>
    Private Sub LoadByAddressTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforce As Boolean = xAddressTypesSet.EnforceConstraints
        xAddressTypesSet.xAddressTypes.BeginLoadData()
        ScanByAddressTypeID(startRow, maxRows)
        xAddressTypesSet.xAddressTypes.EndLoadData()
        xAddressTypesSet.EnforceConstraints = enforce
        If (xAddressTypesSet.xAddressTypes.Count > 0) Then
            rowxAddressTypes = xAddressTypesSet.xAddressTypes(xAddressTypesSet.xAddressTypes.Count - 1)
        End If
    End Sub

    Private Sub AddRowXaddresstypes()
        xAddressTypesSet.xAddressTypes.AddxAddressTypesRow(rowxAddressTypes)
    End Sub

    ''' <summary>
    ''' Raised once for each row written by Update, after its SQL has run, with that row and the
    ''' statement type.
    ''' </summary>
    Public Event xAddressTypesUpdated As xAddressTypesUpdateEventHandler

    Private Sub OnxAddressTypesUpdated(ByVal e As xAddressTypesEventArgs)
        If xAddressTypesUpdatedEvent IsNot Nothing Then
            RaiseEvent xAddressTypesUpdated(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Raised once for each row before its SQL runs, with the row and the current Gx_mode.
    ''' </summary>
    Public Event xAddressTypesUpdating As xAddressTypesUpdateEventHandler

    Private Sub OnxAddressTypesUpdating(ByVal e As xAddressTypesEventArgs)
        If xAddressTypesUpdatingEvent IsNot Nothing Then
            RaiseEvent xAddressTypesUpdating(Me, e)
        End If
    End Sub

    '◊-----------------------------------------xAddressTypesEventArgs----------------------------------------
    Public Class xAddressTypesEventArgs
        Inherits System.EventArgs
        ''' <summary>
        ''' Carries one row and the statement applied to it. The adapter never reads this object
        ''' back, so assigning Row in a handler has no effect, whereas changing the row's fields
        ''' does.
        ''' </summary>
        Private m_statementType As System.Data.StatementType
        Private m_dataRow As xAddressTypesDataSet.xAddressTypesRow
        Public Sub New(ByVal row As xAddressTypesDataSet.xAddressTypesRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub
        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return (m_statementType)
            End Get
        End Property
        Public Property Row() As xAddressTypesDataSet.xAddressTypesRow
            Get
                Return (m_dataRow)
            End Get
            Set(ByVal Value As xAddressTypesDataSet.xAddressTypesRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

    '◊-----------------------------------------xAddressTypesNotFoundException----------------------------------------
    <Serializable()> Public Class xAddressTypesNotFoundException
        Inherits Deklarit.DataNotFoundException
        ''' <summary>
        ''' Thrown by Fill(dataSet, addressTypeID) when no row has the key.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' Deserialization constructor, used when the exception is serialized, for example across
        ''' application domains.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    '◊-----------------------------------------xAddressTypesDataLockedException----------------------------------------
    <Serializable()> Public Class xAddressTypesDataLockedException
        Inherits Deklarit.DataLockedException
        ''' <summary>
        ''' Thrown by the concurrency check when the row could not be locked.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    '◊-----------------------------------------xAddressTypesDataChangedException----------------------------------------
    <Serializable()> Public Class xAddressTypesDataChangedException
        Inherits Deklarit.DataChangedException
        ''' <summary>
        ''' Thrown by the concurrency check when the row is missing or its columns differ from the
        ''' loaded values.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class


    '◊-----------------------------------------xAddressesInvalidDeleteException----------------------------------------
    <Serializable()> Public Class xAddressesInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException
        ''' <summary>
        ''' Thrown when a type is still referenced by an xAddresses row.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Recreated by InitializeMembers on every entry point and disposed by Cleanup.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection

    ''' <summary>
    ''' Disposes the store created by InitializeMembers. Each public method that opens a connection
    ''' calls it in a Finally block, so the next call starts with a new store.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub


    ''' <summary>
    ''' Resets the state the helpers share to its starting values. The "Tables" resource supplies
    ''' table display names for exception messages.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound12 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        ' Placeholders only. ReadRowXaddresstypes overwrites both before any comparison.
        m__AddressTypeNameOriginal = New Object
        m__AddressTypeShowOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        ' An explicitly set Transaction takes precedence over the one stored in the thread's data
        ' slot.
        If (Transaction Is Nothing) Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' Signature shared by the Updating and Updated events.
    ''' </summary>
    Public Delegate Sub xAddressTypesUpdateEventHandler(ByVal sender As Object, ByVal e As xAddressTypesEventArgs)

End Class
