' Maps the eaMobileDispose table between SQL Server and a typed eaMobileDisposeDataSet. It reads
' rows by key, by ReasonID, in pages or as a whole table, and writes added, changed and deleted
' rows back inside one transaction. Each public call first runs InitializeMembers to build a fresh
' data store, takes a connection bound to the current transaction, works through the shared row
' cursor roweaMobileDispose, and ends with Cleanup, which disposes the store. Reads go through a
' Scan method that builds the SQL, then LoadDataEamobiledispose, which copies each reader row into
' a new typed row and adds it. Writes pass each changed row through ReadRowEamobiledispose, an
' optimistic concurrency check, the Updating event, the SQL statement and the Updated event.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Resources
Imports System.Reflection
Imports System.Globalization
Imports System.Threading
Imports Deklarit

Imports Deklarit.Utils
Imports Deklarit.Bean


Public Class eaMobileDisposeDataAdapter
    Implements IDataAdapter, IeaMobileDisposeDataAdapter

    ''' <summary>
    ''' Typed set being filled or saved; each public call replaces it with the caller's set.
    ''' </summary>
    Private eaMobileDisposeSet As eaMobileDisposeDataSet
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Row cursor shared by all private steps: filter methods put their key values on it before
    ''' scanning, scans copy reader values into it, and the write path takes its parameter values
    ''' from it.
    ''' </summary>
    Private roweaMobileDispose As eaMobileDisposeDataSet.eaMobileDisposeRow
    ''' <summary>
    ''' Built lazily by GetFillParameters; once set, Fill(eaMobileDisposeDataSet) loads by the ID
    ''' held in its first entry instead of loading the whole table.
    ''' </summary>
    Private fillDataParameters As System.Data.Common.DbParameter()
    ''' <summary>
    ''' Column list shared by the three scan queries; its order matches the reader indexes 0, 1 and
    ''' 2 used in ScanLoadEamobiledispose.
    ''' </summary>
    Private ReadOnly m_SelectString59 As String = "TM1.[MobileDisposeID], TM1.[MobileDisposeAssetNo], TM1.[ReasonID]"
    Public Event eaMobileDisposeUpdated As eaMobileDisposeUpdateEventHandler
    Public Event eaMobileDisposeUpdating As eaMobileDisposeUpdateEventHandler
    ''' <summary>
    ''' Found flag: 1 once a scan or key lookup has produced a row, 0 otherwise;
    ''' FillByMobileDisposeID turns it into its Boolean result.
    ''' </summary>
    Private RcdFound59 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    Private _Gxremove As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaMobileDisposeSelect1 As Deklarit.Data.ReadWriteCommand
    Private eaMobileDisposeSelect1 As System.Data.IDataReader
    Private cmeaMobileDisposeSelect2 As Deklarit.Data.ReadWriteCommand
    Private eaMobileDisposeSelect2 As System.Data.IDataReader
    Private cmeaMobileDisposeSelect5 As Deklarit.Data.ReadWriteCommand
    Private eaMobileDisposeSelect5 As System.Data.IDataReader
    ''' <summary>
    ''' Statement kind for the row in progress, taken from its RowState in ReadRowEamobiledispose;
    ''' the concurrency check is skipped when it is Insert, and it is passed to the Updating event.
    ''' </summary>
    Private Gx_mode As StatementType
    Private sMode59 As StatementType
    ''' <summary>
    ''' Values of MobileDisposeAssetNo and ReasonID as last read from the database, compared against
    ''' the locked database row before an update or delete.
    ''' </summary>
    Private m__MobileDisposeAssetNoOriginal As Object
    Private m__ReasonIDOriginal As Object

    ''' <summary>
    ''' Prepares the adapter for one public call: a new empty typed set, which callers passing their
    ''' own set overwrite, reset flags and a new data store on the configured connection string.
    ''' Cleanup disposes that store, so this must run again before the next database access.
    ''' </summary>
    Private Sub InitializeMembers()
        eaMobileDisposeSet = New eaMobileDisposeDataSet
        Initialize()
        Me.dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", ZenlaRix.Configuration.ConnectionString, ZenlaRix.DeklaritTransaction.TransactionSlotName)
    End Sub

    ''' <summary>
    ''' Transaction used for every connection this adapter takes. When it is Nothing at the start of
    ''' a call, Initialize fills it from the thread's named data slot, so work on the same thread
    ''' can share one transaction.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, so the getter returns Passthrough whatever a caller assigned.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' As with MissingMappingAction, the assigned value is discarded and Ignore is returned.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get

        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is created on each read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection

        End Get
    End Property

    ''' <summary>
    ''' Loads no schema from the database; it copies the tables already in the given set into an
    ''' array and returns them, ignoring schemaType.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema

        Dim tables(dataSet.Tables.Count - 1) As DataTable

        dataSet.Tables.CopyTo(tables, 0)

        Return tables
    End Function

    ''' <summary>
    ''' Converts the record's MobileDisposeID with CLng and delegates to the key overload, which
    ''' throws when no row matches.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileDisposeDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        Return Fill(dataSet, CLng(dataRecord.Item("MobileDisposeID")))
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileDisposeDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
        Return Fill(dataSet, CLng(dataRecord.Item("MobileDisposeID")))
    End Function

    ''' <summary>
    ''' Loads the single row with this key. Unlike FillByMobileDisposeID, a missing row is an error:
    ''' it throws eaMobileDisposeNotFoundException with the "inex" message formatted with the
    ''' table's display name.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileDisposeDataSet, ByVal mobileDisposeID As Int64) As Integer Implements IeaMobileDisposeDataAdapter.Fill
        If Not Me.FillByMobileDisposeID(dataSet, mobileDisposeID) Then _
         Throw New eaMobileDisposeNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("eaMobileDispose")))

        Return 0
    End Function

    ''' <summary>
    ''' After GetFillParameters has been called, the first parameter's Value is turned into text and
    ''' parsed as Int64, so a Value of 42 loads only the row with MobileDisposeID 42 and throws if
    ''' there is none. Otherwise the whole table is read with maxRows -1, meaning no TOP and no
    ''' paging. AcceptChanges leaves the loaded rows Unchanged, so a later Update skips them.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileDisposeDataSet) As Integer Implements IeaMobileDisposeDataAdapter.Fill
        If Not Me.fillDataParameters Is Nothing Then
            Me.Fill(dataSet, Int64.Parse(fillDataParameters(0).Value.ToString))
        Else
            Try
                Me.InitializeMembers()
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.eaMobileDisposeSet = dataSet
                Me.LoadChildEamobiledispose(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Seeds a fresh row with the requested key, because ScanByMobileDisposeID reads its parameter
    ''' from the cursor row. The load fills that row from the reader and adds it to the table;
    ''' RcdFound59 then tells whether a row matched, so a missing key returns False rather than
    ''' throwing.
    ''' </summary>
    Public Overridable Overloads Function FillByMobileDisposeID(ByVal dataSet As eaMobileDisposeDataSet, ByVal mobileDisposeID As Int64) As Boolean Implements IeaMobileDisposeDataAdapter.FillByMobileDisposeID
        Me.InitializeMembers()
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.eaMobileDisposeSet = dataSet
        Me.roweaMobileDispose = eaMobileDisposeSet.eaMobileDispose.NeweaMobileDisposeRow
        roweaMobileDispose.MobileDisposeID = mobileDisposeID
        Try
            Me.LoadByMobileDisposeID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        If Me.RcdFound59 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Loads every row with the given ReasonID, which is placed on a seed row for ScanByReasonID to
    ''' read as its parameter. Returns 0 whatever the number of rows loaded.
    ''' </summary>
    Public Overridable Function FillByReasonID(ByVal dataSet As eaMobileDisposeDataSet, ByVal reasonID As Int64) As Integer Implements IeaMobileDisposeDataAdapter.FillByReasonID
        Me.InitializeMembers()
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.eaMobileDisposeSet = dataSet
        Me.roweaMobileDispose = eaMobileDisposeSet.eaMobileDispose.NeweaMobileDisposeRow
        roweaMobileDispose.ReasonID = reasonID
        Try
            Me.LoadByReasonID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged form of FillByReasonID: startRow is the zero-based count of rows to skip and maxRows
    ''' the page size, both applied in ScanByReasonID's SQL. For example, startRow 20 and maxRows 10
    ''' load rows 21 to 30 in MobileDisposeID order.
    ''' </summary>
    Public Overridable Function FillPageByReasonID(ByVal dataSet As eaMobileDisposeDataSet, ByVal reasonID As Int64, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaMobileDisposeDataAdapter.FillPageByReasonID
        Me.InitializeMembers()
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.eaMobileDisposeSet = dataSet
        Me.roweaMobileDispose = eaMobileDisposeSet.eaMobileDispose.NeweaMobileDisposeRow
        roweaMobileDispose.ReasonID = reasonID
        Try
            Me.LoadByReasonID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts rows with the given ReasonID without loading them; the data store is disposed even
    ''' when the query throws.
    ''' </summary>
    Public Overridable Function GetRecordCountByReasonID(ByVal reasonID As Int64) As Integer Implements IeaMobileDisposeDataAdapter.GetRecordCountByReasonID
        Try
            InitializeMembers()

            Return GetInternalRecordCountByReasonID(reasonID)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCountByReasonID(ByVal reasonID As Int64) As Integer
        Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        cmeaMobileDisposeSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [eaMobileDispose] WITH (NOLOCK) WHERE [ReasonID] = @ReasonID ", False)
        If cmeaMobileDisposeSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileDisposeSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ReasonID", DbType.Int64))
        End If

        cmeaMobileDisposeSelect1.SetParameter(0, reasonID)
        eaMobileDisposeSelect1 = cmeaMobileDisposeSelect1.FetchData
        If eaMobileDisposeSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = eaMobileDisposeSelect1.GetInt32(0)
        End If
        eaMobileDisposeSelect1.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Returns the typed overload's result for a typed set and 0 otherwise. Merge adds the table to
    ''' the target when it has none of that name and matches existing rows by primary key where one
    ''' is defined.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IeaMobileDisposeDataAdapter.Fill
        ' A DataSet of another type gives Nothing here. It is filled through a typed set that
        ' is then merged into it.
        eaMobileDisposeSet = TryCast(dataSet, eaMobileDisposeDataSet)
        If (Not (eaMobileDisposeSet) Is Nothing) Then
            Return Me.Fill(eaMobileDisposeSet)
        End If
        eaMobileDisposeSet = New eaMobileDisposeDataSet
        Me.Fill(eaMobileDisposeSet)
        dataSet.Merge(eaMobileDisposeSet)
        Return 0
    End Function
    ''' <summary>
    ''' Loads one page of the whole table. A maxRows below 0 loads everything; startRow 0 with
    ''' maxRows 10 uses TOP 10; startRow 30 with maxRows 10 keeps the ROW_NUMBER values 31 to 40.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As eaMobileDisposeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaMobileDisposeDataAdapter.FillPage
        Me.InitializeMembers()
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.eaMobileDisposeSet = dataSet
        Try
            Me.LoadChildEamobiledispose(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts all rows in the table. The read uses NOLOCK, so uncommitted rows from other
    ''' transactions can be counted.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IeaMobileDisposeDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Same NULL-to-0 handling as the ReasonID count; this query takes no parameters.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        cmeaMobileDisposeSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [eaMobileDispose] WITH (NOLOCK) ", False)
        eaMobileDisposeSelect2 = cmeaMobileDisposeSelect2.FetchData
        If eaMobileDisposeSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = eaMobileDisposeSelect2.GetInt32(0)
        End If
        eaMobileDisposeSelect2.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Creates the parameter array once and keeps it, so later calls return the same array, and a
    ''' Value set on its first entry is what Fill(eaMobileDisposeDataSet) later parses as the key.
    ''' GetFactory needs the SqlClient provider factory to be registered.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dbParams(0) As System.Data.Common.DbParameter
            dbParams(0) = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
            dbParams(0).ParameterName = "MobileDisposeID"
            dbParams(0).DbType = System.Data.DbType.Int64
            fillDataParameters = dbParams
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Saves every changed row of the eaMobileDispose table in one transaction: unchanged rows are
    ''' skipped, Added rows inserted, Deleted rows deleted and the other changed rows updated. Any
    ''' exception rolls back all statements of the call and is rethrown, leaving the row states
    ''' untouched, because AcceptChanges runs only after a successful commit. Under Option Strict
    ''' Off the assignment below is a checked narrowing conversion, so a DataSet of another type
    ''' throws InvalidCastException, while Nothing leads to the ArgumentException.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IeaMobileDisposeDataAdapter.Update

        InitializeMembers()
        eaMobileDisposeSet = dataSet
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        If (Not (eaMobileDisposeSet) Is Nothing) Then
            Try
                Me.connDefault.BeginTransaction()
                For Each dataRow As eaMobileDisposeDataSet.eaMobileDisposeRow In eaMobileDisposeSet.eaMobileDispose
                    Me.roweaMobileDispose = dataRow
                    If Not Deklarit.Data.Helpers.IsRowChanged(Me.roweaMobileDispose) Then
                        Continue For
                    End If

                    ' Must run before the branch: it sets Gx_mode, captures the original values
                    ' and sets _Gxremove, replacing a deleted row with a readable copy.
                    ReadRowEamobiledispose()
                    If (Me.roweaMobileDispose.RowState = DataRowState.Added) Then
                        InsertEamobiledispose()
                    Else
                        If Me._Gxremove Then
                            Me.Delete()
                        Else
                            UpdateEamobiledispose()
                        End If

                    End If
                Next
                Me.connDefault.Commit()
                dataSet.AcceptChanges()
            Catch ex As System.Exception
                Me.connDefault.Rollback()
                Throw ex
            Finally
                Me.Cleanup()
            End Try
        Else
            Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Adds the current cursor row to the typed table; LoadDataEamobiledispose calls it once per
    ''' reader row before starting the next row.
    ''' </summary>
    Private Sub LoadRowEamobiledispose()

        AddRowEamobiledispose()

    End Sub

    ''' <summary>
    ''' Prepares the cursor row for writing. For rows already in the database the Original version
    ''' is captured for the concurrency check, since it holds what was last read; an Added row has
    ''' no Original version, so its current values are used. A Deleted row's current values cannot
    ''' be read, so it is swapped for a copy built from its original values, which the delete then
    ''' uses for its key.
    ''' </summary>
    Private Sub ReadRowEamobiledispose()
        Gx_mode = Deklarit.Utils.Mode.FromRowState(Me.roweaMobileDispose.RowState)

        If (Me.roweaMobileDispose.RowState <> DataRowState.Added) Then
            Me.m__MobileDisposeAssetNoOriginal = Me.roweaMobileDispose("MobileDisposeAssetNo", DataRowVersion.Original)
            Me.m__ReasonIDOriginal = Me.roweaMobileDispose("ReasonID", DataRowVersion.Original)
        Else
            Me.m__MobileDisposeAssetNoOriginal = Me.roweaMobileDispose("MobileDisposeAssetNo")
            Me.m__ReasonIDOriginal = Me.roweaMobileDispose("ReasonID")
        End If

        Me._Gxremove = (Me.roweaMobileDispose.RowState = DataRowState.Deleted)

        If Me._Gxremove Then
            Me.roweaMobileDispose = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(Me.roweaMobileDispose), eaMobileDisposeDataSet.eaMobileDisposeRow)
        End If

    End Sub

    ''' <summary>
    ''' Runs after a write reports a foreign-key error. If the row's ReasonID has no eaReason row,
    ''' eaReasonForeignKeyNotFoundException is thrown. If the row exists, the nested
    ''' ForeignKeyNotFoundException with the "refinterror" message is thrown instead. Both outcomes
    ''' end the write with an exception, which Update turns into a rollback.
    ''' </summary>
    Private Sub CheckIntegrityErrorsEamobiledispose()
        Dim eaReasonCheckCommand As Deklarit.Data.ReadWriteCommand
        Dim eaReasonSelectDataReader As System.Data.IDataReader
        eaReasonCheckCommand = Me.connDefault.GetCommand("SELECT [ReasonID] FROM [eaReason] WITH (NOLOCK) WHERE [ReasonID] = @ReasonID ", False)
        If eaReasonCheckCommand.IDbCommand.Parameters.Count = 0 Then
            eaReasonCheckCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ReasonID", DbType.Int64))
        End If

        eaReasonCheckCommand.SetParameter(0, roweaMobileDispose.Item("ReasonID"))
        eaReasonSelectDataReader = eaReasonCheckCommand.FetchData
        If (Not (eaReasonCheckCommand.HasMoreRows)) Then
            eaReasonSelectDataReader.Close()
            Throw New eaReasonForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("eaReason")))
        End If

        eaReasonSelectDataReader.Close()
        Throw New ForeignKeyNotFoundException(Me.resourceManager.GetString("refinterror"))
    End Sub

    ''' <summary>
    ''' Reads one row by the cursor's key into the cursor and sets RcdFound59 to 1 or 0.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim eaMobileDisposeCommand As Deklarit.Data.ReadWriteCommand
        Dim eaMobileDisposeDataReader As System.Data.IDataReader

        eaMobileDisposeCommand = connDefault.GetCommand("SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WITH (NOLOCK) WHERE [MobileDisposeID] = @MobileDisposeID ", False)
        If eaMobileDisposeCommand.IDbCommand.Parameters.Count = 0 Then
            eaMobileDisposeCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileDisposeID", DbType.Int64))
        End If

        eaMobileDisposeCommand.SetParameter(0, Me.roweaMobileDispose.Item("MobileDisposeID"))
        eaMobileDisposeDataReader = eaMobileDisposeCommand.FetchData
        If (eaMobileDisposeCommand.HasMoreRows) Then
            Me.RcdFound59 = 1
            Me.roweaMobileDispose.Item("MobileDisposeID") = Me.dsDefault.Db.GetInt64(eaMobileDisposeDataReader, 0)
            Me.roweaMobileDispose.Item("MobileDisposeAssetNo") = Me.dsDefault.Db.GetString(eaMobileDisposeDataReader, 1)
            Me.roweaMobileDispose.Item("ReasonID") = Me.dsDefault.Db.GetInt64(eaMobileDisposeDataReader, 2)
            sMode59 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode59
        Else
            Me.RcdFound59 = 0
        End If

        eaMobileDisposeDataReader.Close()

    End Sub

    ''' <summary>
    ''' Skipped for inserts. For updates and deletes it re-reads the row WITH (UPDLOCK), which keeps
    ''' other writers off the row until the transaction ends. It then requires that the row still
    ''' exists and that its asset number and ReasonID equal the values captured in
    ''' ReadRowEamobiledispose. If the command reports the row locked,
    ''' eaMobileDisposeDataLockedException is thrown; a missing row or any differing value gives
    ''' eaMobileDisposeDataChangedException. For example, if another user changed ReasonID from 3 to
    ''' 4 after this set was filled, the original 3 no longer equals 4 and the save fails.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyEamobiledispose()
        If (Gx_mode <> StatementType.Insert) Then
            Dim eaMobileDisposeCommand As Deklarit.Data.ReadWriteCommand
            Dim eaMobileDisposeDataReader As System.Data.IDataReader
            eaMobileDisposeCommand = connDefault.GetCommand("SELECT [MobileDisposeID], [MobileDisposeAssetNo], [ReasonID] FROM [eaMobileDispose] WITH (UPDLOCK) WHERE [MobileDisposeID] = @MobileDisposeID ", False)
            If eaMobileDisposeCommand.IDbCommand.Parameters.Count = 0 Then
                eaMobileDisposeCommand.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileDisposeID", DbType.Int64))
            End If

            eaMobileDisposeCommand.SetParameter(0, Me.roweaMobileDispose.Item("MobileDisposeID"))
            eaMobileDisposeDataReader = eaMobileDisposeCommand.FetchData
            If eaMobileDisposeCommand.Locked Then
                eaMobileDisposeDataReader.Close()
                Throw New eaMobileDisposeDataLockedException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("lock"), Me.resourceManagerTables.GetString("eaMobileDispose")))
            End If

            ' ReasonID is compared through Equals on the boxed original, which is True only when
            ' the original is an Int64 equal to the database value.
            If Not ((eaMobileDisposeCommand.HasMoreRows) AndAlso (StringUtil.ObjectStringEquals(m__MobileDisposeAssetNoOriginal, Me.dsDefault.Db.GetString(eaMobileDisposeDataReader, 1))) AndAlso (m__ReasonIDOriginal.Equals(Me.dsDefault.Db.GetInt64(eaMobileDisposeDataReader, 2))) _
                ) Then
                eaMobileDisposeDataReader.Close()
                Throw New eaMobileDisposeDataChangedException(String.Format(CultureInfo.InvariantCulture, Me.resourceManager.GetString("waschg"), Me.resourceManagerTables.GetString("eaMobileDispose")))
            End If
            eaMobileDisposeDataReader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Inserts the cursor row. The Updating event fires before the parameters are set from the row,
    ''' so a handler that changes the row's fields changes the values written.
    ''' </summary>
    Private Sub InsertEamobiledispose()

        CheckOptimisticConcurrencyEamobiledispose()
        AfterConfirmEamobiledispose()
        Dim cmdInsert As Deklarit.Data.ReadWriteCommand
        Dim dataInsert As System.Data.IDataReader
        ' The batch returns SCOPE_IDENTITY(), the identity created by this insert in the current
        ' scope, which SQL Server types as decimal; hence GetDecimal and the conversion to Int64
        ' before the new key is written back to the row.
        cmdInsert = Me.connDefault.GetCommand("INSERT INTO [eaMobileDispose] ([MobileDisposeAssetNo], [ReasonID]) " + _
"VALUES (@MobileDisposeAssetNo, @ReasonID); SELECT SCOPE_IDENTITY()", False)
        If cmdInsert.IDbCommand.Parameters.Count = 0 Then
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileDisposeAssetNo", DbType.String, 50))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ReasonID", DbType.Int64))
        End If
        ' These masks go with the ForeignKeyError and DupKey checks after the fetch, where the
        ' outcome is read from the command.
        cmdInsert.ErrorMask = cmdInsert.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        cmdInsert.ErrorMask = cmdInsert.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
        cmdInsert.SetParameter(0, Me.roweaMobileDispose.Item("MobileDisposeAssetNo"))
        cmdInsert.SetParameter(1, Me.roweaMobileDispose.Item("ReasonID"))
        dataInsert = cmdInsert.FetchData
        ' The new key is read only when neither error was reported. A duplicate key throws a
        ' ConstraintException, and a foreign-key error leads to
        ' CheckIntegrityErrorsEamobiledispose, which throws.
        If Not cmdInsert.ForeignKeyError AndAlso Not cmdInsert.DupKey Then
            Me.roweaMobileDispose.MobileDisposeID = Convert.ToInt64(dataInsert.GetDecimal(0))
            dataInsert.Close()
        End If
        If cmdInsert.DupKey Then
            dataInsert.Close()
            Throw New System.Data.ConstraintException(String.Format(CultureInfo.InvariantCulture, "Duplicate key in {0}.", Me.resourceManagerTables.GetString("eaMobileDispose")))
        End If
        If cmdInsert.ForeignKeyError Then
            CheckIntegrityErrorsEamobiledispose()
        End If
        OneaMobileDisposeUpdated(New eaMobileDisposeEventArgs(Me.roweaMobileDispose, StatementType.Insert))
        EndLevelEamobiledispose()
    End Sub

    ''' <summary>
    ''' Updates the row matching the cursor's MobileDisposeID after the concurrency check and the
    ''' Updating event; the check ran against the same key.
    ''' </summary>
    Private Sub UpdateEamobiledispose()

        CheckOptimisticConcurrencyEamobiledispose()
        AfterConfirmEamobiledispose()

        Dim cmd As Deklarit.Data.ReadWriteCommand
        cmd = Me.connDefault.GetCommand("UPDATE [eaMobileDispose] SET [MobileDisposeAssetNo]=@MobileDisposeAssetNo, [ReasonID]=@ReasonID  WHERE [MobileDisposeID] = @MobileDisposeID", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileDisposeAssetNo", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ReasonID", DbType.Int64))
            cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileDisposeID", DbType.Int64))
        End If
        cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        cmd.SetParameter(0, Me.roweaMobileDispose.Item("MobileDisposeAssetNo"))
        cmd.SetParameter(1, Me.roweaMobileDispose.Item("ReasonID"))
        cmd.SetParameter(2, Me.roweaMobileDispose.Item("MobileDisposeID"))
        ' Runs without a reader since no result is needed; a foreign-key violation on the new
        ' ReasonID then becomes one of the two foreign-key exceptions.
        cmd.ExecuteStmt()
        If cmd.ForeignKeyError Then
            CheckIntegrityErrorsEamobiledispose()
        End If
        OneaMobileDisposeUpdated(New eaMobileDisposeEventArgs(Me.roweaMobileDispose, StatementType.Update))
        EndLevelEamobiledispose()

    End Sub

    ''' <summary>
    ''' Deletes the row whose key is on the cursor, which here is the copy built from the deleted
    ''' row's original values. Gx_mode is set to Delete first, so the concurrency check runs and the
    ''' Updating event reports Delete.
    ''' </summary>
    Private Sub Delete()

        Gx_mode = StatementType.Delete
        CheckOptimisticConcurrencyEamobiledispose()
        AfterConfirmEamobiledispose()
        Dim cmd As Deklarit.Data.ReadWriteCommand
        cmd = Me.connDefault.GetCommand("DELETE FROM [eaMobileDispose]  WHERE [MobileDisposeID] = @MobileDisposeID", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileDisposeID", DbType.Int64))
        End If
        cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        cmd.SetParameter(0, roweaMobileDispose.Item("MobileDisposeID"))
        cmd.ExecuteStmt()
        ' Raised before the cursor row is marked deleted, so handlers can still read its values.
        OneaMobileDisposeUpdated(New eaMobileDisposeEventArgs(Me.roweaMobileDispose, StatementType.Delete))
        roweaMobileDispose.Delete()
        sMode59 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelEamobiledispose()
        Gx_mode = sMode59
    End Sub

    ''' <summary>
    ''' Resets IsModified after each row is written.
    ''' </summary>
    Private Sub EndLevelEamobiledispose()
        Me.IsModified = 0

    End Sub

    Private Sub ScanByMobileDisposeID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[MobileDisposeID] = @MobileDisposeID"

        If maxRows >= 0 Then

            If startRow = 0 Then
                Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString59 + "  FROM [eaMobileDispose] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileDisposeID]"
            Else
                ' Example: startRow 5 and maxRows 10 give DK_PAGENUM BETWEEN 6 AND 15. DK_PAGENUM
                ' comes back as a fourth column, which the loader does not read.
                Me.scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString59 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileDisposeID] ) AS DK_PAGENUM   FROM [eaMobileDispose] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            Me.scmdbuf = "SELECT " + m_SelectString59 + " FROM [eaMobileDispose] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileDisposeID] "
        End If

        Me.cmeaMobileDisposeSelect5 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        If Me.cmeaMobileDisposeSelect5.IDbCommand.Parameters.Count = 0 Then
            Me.cmeaMobileDisposeSelect5.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileDisposeID", DbType.Int64))
        End If

        Me.cmeaMobileDisposeSelect5.SetParameter(0, Me.roweaMobileDispose.Item("MobileDisposeID"))
        Me.eaMobileDisposeSelect5 = Me.cmeaMobileDisposeSelect5.FetchData
        ' Reset so that ScanLoadEamobiledispose sets it to 1 only when the fetch returned a row.
        Me.RcdFound59 = 0
        ScanLoadEamobiledispose()
        LoadDataEamobiledispose(maxRows)

    End Sub

    ''' <summary>
    ''' Same paging rules as ScanByMobileDisposeID, filtered on the ReasonID taken from the cursor
    ''' row.
    ''' </summary>
    Private Sub ScanByReasonID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[ReasonID] = @ReasonID"

        If maxRows >= 0 Then

            If startRow = 0 Then
                Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString59 + "  FROM [eaMobileDispose] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileDisposeID]"
            Else
                Me.scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString59 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileDisposeID] ) AS DK_PAGENUM   FROM [eaMobileDispose] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            Me.scmdbuf = "SELECT " + m_SelectString59 + " FROM [eaMobileDispose] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileDisposeID] "
        End If

        Me.cmeaMobileDisposeSelect5 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        If Me.cmeaMobileDisposeSelect5.IDbCommand.Parameters.Count = 0 Then
            Me.cmeaMobileDisposeSelect5.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ReasonID", DbType.Int64))
        End If

        Me.cmeaMobileDisposeSelect5.SetParameter(0, Me.roweaMobileDispose.Item("ReasonID"))
        Me.eaMobileDisposeSelect5 = Me.cmeaMobileDisposeSelect5.FetchData
        Me.RcdFound59 = 0
        ScanLoadEamobiledispose()
        LoadDataEamobiledispose(maxRows)

    End Sub

    ''' <summary>
    ''' Unfiltered scan over the whole table with the same paging rules; the WHERE text is empty, so
    ''' no parameter is added.
    ''' </summary>
    Private Sub ScanStartEamobiledispose(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""

        If maxRows >= 0 Then

            If startRow = 0 Then
                Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString59 + "  FROM [eaMobileDispose] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileDisposeID]"
            Else
                Me.scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString59 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileDisposeID] ) AS DK_PAGENUM   FROM [eaMobileDispose] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            Me.scmdbuf = "SELECT " + m_SelectString59 + " FROM [eaMobileDispose] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileDisposeID] "
        End If

        Me.cmeaMobileDisposeSelect5 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        Me.eaMobileDisposeSelect5 = Me.cmeaMobileDisposeSelect5.FetchData
        Me.RcdFound59 = 0
        ScanLoadEamobiledispose()
        LoadDataEamobiledispose(maxRows)
    End Sub

    ''' <summary>
    ''' Moves the reader to the next row. Past the last row Read returns False, which leaves
    ''' RcdFound59 at 0 and ends the loop in LoadDataEamobiledispose.
    ''' </summary>
    Private Sub ScanNextEamobiledispose()

        Me.cmeaMobileDisposeSelect5.HasMoreRows = Me.eaMobileDisposeSelect5.Read
        Me.RcdFound59 = 0
        ScanLoadEamobiledispose()

    End Sub

    ''' <summary>
    ''' Copies the reader's current row into the cursor row by position and sets RcdFound59 to 1.
    ''' When the command has no more rows, the cursor is left as it was and the flag keeps its
    ''' value.
    ''' </summary>
    Private Sub ScanLoadEamobiledispose()

        Gx_mode = StatementType.Select
        If (Me.cmeaMobileDisposeSelect5.HasMoreRows) Then
            RcdFound59 = 1

            Me.roweaMobileDispose.Item("MobileDisposeID") = Me.dsDefault.Db.GetInt64(eaMobileDisposeSelect5, 0)
            Me.roweaMobileDispose.Item("MobileDisposeAssetNo") = Me.dsDefault.Db.GetString(eaMobileDisposeSelect5, 1)
            Me.roweaMobileDispose.Item("ReasonID") = Me.dsDefault.Db.GetInt64(eaMobileDisposeSelect5, 2)
        End If


    End Sub

    ''' <summary>
    ''' Closes the scan reader; LoadDataEamobiledispose calls it once loading stops.
    ''' </summary>
    Private Sub ScanEndEamobiledispose()
        Me.eaMobileDisposeSelect5.Close()
    End Sub

    ''' <summary>
    ''' Raises eaMobileDisposeUpdating with the cursor row and the current mode just before each
    ''' write statement.
    ''' </summary>
    Private Sub AfterConfirmEamobiledispose()
        OneaMobileDisposeUpdating(New eaMobileDisposeEventArgs(Me.roweaMobileDispose, Gx_mode))
    End Sub

    Private Sub CreateNewRowEamobiledispose()
        Me.roweaMobileDispose = Me.eaMobileDisposeSet.eaMobileDispose.NeweaMobileDisposeRow
    End Sub

    ''' <summary>
    ''' Loads the whole table or a page into the set, starting from a new detached cursor row. Data
    ''' loading is suspended on the table during the scan, and the dataset's EnforceConstraints
    ''' value is saved and restored afterwards.
    ''' </summary>
    Private Sub LoadChildEamobiledispose(ByVal startRow As Integer, ByVal maxRows As Integer)
        Me.CreateNewRowEamobiledispose()
        Dim prevEnforceConstraints As Boolean = eaMobileDisposeSet.EnforceConstraints
        eaMobileDisposeSet.eaMobileDispose.BeginLoadData()
        ScanStartEamobiledispose(startRow, maxRows)
        eaMobileDisposeSet.eaMobileDispose.EndLoadData()
        eaMobileDisposeSet.EnforceConstraints = prevEnforceConstraints

    End Sub

    ''' <summary>
    ''' Core loading loop. The first reader row is copied into the cursor again; each pass then adds
    ''' the cursor to the table, makes a fresh row and reads the next one, until the reader is used
    ''' up or maxRows rows are added. A maxRows of -1 never equals the count, so it means no limit;
    ''' maxRows 3 over 5 rows adds 3 and stops. When the reader runs out, RcdFound59 ends at 0, so
    ''' it is set back to 1 if any row was added. The last fresh row is not added; the cursor is
    ''' pointed at the last table row instead.
    ''' </summary>
    Private Sub LoadDataEamobiledispose(ByVal maxRows As Integer)
        Dim localCount As Integer = 0

        If Not (Me.RcdFound59 = 0) Then
            ScanLoadEamobiledispose()
            While (Not (Me.RcdFound59 = 0) AndAlso Not (localCount = maxRows))
                localCount = localCount + 1
                LoadRowEamobiledispose()
                CreateNewRowEamobiledispose()
                ScanNextEamobiledispose()
            End While
        End If
        If localCount > 0 Then
            Me.RcdFound59 = 1
        End If

        ScanEndEamobiledispose()

        If eaMobileDisposeSet.eaMobileDispose.Count > 0 Then
            roweaMobileDispose = eaMobileDisposeSet.eaMobileDispose(eaMobileDisposeSet.eaMobileDispose.Count - 1)
        End If

    End Sub

    ''' <summary>
    ''' Loads rows matching the cursor's MobileDisposeID, suspending loading and restoring
    ''' EnforceConstraints around the scan as LoadChildEamobiledispose does, then points the cursor
    ''' at the table's last row.
    ''' </summary>
    Private Sub LoadByMobileDisposeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim prevEnforceConstraints As Boolean = eaMobileDisposeSet.EnforceConstraints
        Me.eaMobileDisposeSet.eaMobileDispose.BeginLoadData()
        ScanByMobileDisposeID(startRow, maxRows)
        Me.eaMobileDisposeSet.eaMobileDispose.EndLoadData()
        Me.eaMobileDisposeSet.EnforceConstraints = prevEnforceConstraints
        If eaMobileDisposeSet.eaMobileDispose.Count > 0 Then
            Me.roweaMobileDispose = eaMobileDisposeSet.eaMobileDispose(eaMobileDisposeSet.eaMobileDispose.Count - 1)
        End If

    End Sub

    ''' <summary>
    ''' Same as LoadByMobileDisposeID, but filtered on the cursor's ReasonID.
    ''' </summary>
    Private Sub LoadByReasonID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim prevEnforceConstraints As Boolean = eaMobileDisposeSet.EnforceConstraints
        Me.eaMobileDisposeSet.eaMobileDispose.BeginLoadData()
        ScanByReasonID(startRow, maxRows)
        Me.eaMobileDisposeSet.eaMobileDispose.EndLoadData()
        Me.eaMobileDisposeSet.EnforceConstraints = prevEnforceConstraints
        If eaMobileDisposeSet.eaMobileDispose.Count > 0 Then
            Me.roweaMobileDispose = eaMobileDisposeSet.eaMobileDispose(eaMobileDisposeSet.eaMobileDispose.Count - 1)
        End If

    End Sub

    Private Sub AddRowEamobiledispose()
        eaMobileDisposeSet.eaMobileDispose.AddeaMobileDisposeRow(Me.roweaMobileDispose)
    End Sub

    Private Sub OneaMobileDisposeUpdated(ByVal e As eaMobileDisposeEventArgs)
        RaiseEvent eaMobileDisposeUpdated(Me, e)
    End Sub

    Private Sub OneaMobileDisposeUpdating(ByVal e As eaMobileDisposeEventArgs)
        RaiseEvent eaMobileDisposeUpdating(Me, e)
    End Sub

    ''' <summary>
    ''' Disposes the data store created by InitializeMembers; the public database methods call it
    ''' when they finish, in a Finally block where they have one.
    ''' </summary>
    Protected Sub Cleanup()
        Me.dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets per-call state. The "Tables" resources of this assembly supply the table display
    ''' names used in exception messages, and the Deklarit resource manager supplies the message
    ''' formats such as "inex" and "lock".
    ''' </summary>
    Private Sub Initialize()
        Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        Me.RcdFound59 = 0
        Me.scmdbuf = ""
        Me.recordCount = 0
        Me._Gxremove = False
        Me.m__MobileDisposeAssetNoOriginal = New Object
        Me.m__ReasonIDOriginal = New Object
        Me.IsModified = 0
        Me.m_WhereString = ""
        If (Me.Transaction Is Nothing) Then
            Me.Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub


    ''' <summary>
    ''' Passed to both update events with the row being written and its statement kind: Insert,
    ''' Update or Delete, as chosen in Update.
    ''' </summary>
    Public Class eaMobileDisposeEventArgs
        Inherits EventArgs

        Private m_statementType As StatementType
        Private m_dataRow As eaMobileDisposeDataSet.eaMobileDisposeRow

        Public Sub New(ByVal row As eaMobileDisposeDataSet.eaMobileDisposeRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return m_statementType
            End Get
        End Property

        ''' <summary>
        ''' The setter only changes the event argument; the adapter goes on writing its own cursor
        ''' row, so replacing Row in a handler does not change what is saved.
        ''' </summary>
        Public Property Row() As eaMobileDisposeDataSet.eaMobileDisposeRow
            Get
                Return m_dataRow
            End Get

            Set(ByVal Value As eaMobileDisposeDataSet.eaMobileDisposeRow)
                m_dataRow = Value
            End Set
        End Property

    End Class 'eaMobileDisposeEventArgs 
    ''' <summary>
    ''' Thrown by Fill(dataSet, mobileDisposeID) when no row has the requested key.
    ''' </summary>
    <Serializable()> _
    Public Class eaMobileDisposeNotFoundException
        Inherits Deklarit.DataNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub 'New
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub 'New
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub 'New

        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub 'New
    End Class 'eaMobileDisposeNotFoundException

    ''' <summary>
    ''' Thrown when a write fails on a foreign key and the row's ReasonID has no eaReason row.
    ''' </summary>
    <Serializable()> _
    Public Class eaReasonForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub 'New
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub 'New
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub 'New

        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub 'New
    End Class 'eaReasonForeignKeyNotFoundException

    ''' <summary>
    ''' Thrown when a write fails on a foreign key although the row's ReasonID is present in
    ''' eaReason. Inside this class its name hides the Deklarit class it derives from.
    ''' </summary>
    <Serializable()> _
    Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub 'New
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub 'New
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub 'New

        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub 'New
    End Class 'ForeignKeyNotFoundException

    ''' <summary>
    ''' Thrown when the concurrency check finds the row locked.
    ''' </summary>
    <Serializable()> _
    Public Class eaMobileDisposeDataLockedException
        Inherits Deklarit.DataLockedException
        Public Sub New()
            MyBase.New()
        End Sub 'New
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub 'New
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub 'New

        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub 'New
    End Class 'eaMobileDisposeDataLockedException

    ''' <summary>
    ''' Thrown when the concurrency check finds the row missing or holding values other than those
    ''' read earlier.
    ''' </summary>
    <Serializable()> _
    Public Class eaMobileDisposeDataChangedException
        Inherits Deklarit.DataChangedException
        Public Sub New()
            MyBase.New()
        End Sub 'New
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub 'New
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub 'New

        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub 'New
    End Class 'eaMobileDisposeDataChangedException

    ''' <summary>
    ''' Signature of both eaMobileDisposeUpdating and eaMobileDisposeUpdated; the sender is the
    ''' adapter.
    ''' </summary>
    Public Delegate Sub eaMobileDisposeUpdateEventHandler( _
        ByVal sender As Object, _
        ByVal e As eaMobileDisposeDataAdapter.eaMobileDisposeEventArgs)

End Class 'eaMobileDisposeDataAdapter 
