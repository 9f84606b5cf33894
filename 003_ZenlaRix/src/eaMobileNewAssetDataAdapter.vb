' Moves rows of the eaMobileNewAsset SQL Server table between the database and a typed
' eaMobileNewAssetDataSet, through the IDataAdapter contract. Each public call builds a fresh
' DataStore in InitializeMembers, opens a connection that joins daCurrentTransaction when one is
' set, does its work, and disposes the store in Cleanup. Reads build a SELECT in
' ScanStartEamobilenewasset or ScanByMobileNewAssetID, copy each reader row into the shared cursor
' row roweaMobileNewAsset, and add that row to the table. Update walks the changed rows inside one
' database transaction: ReadRowEamobilenewasset snapshots the original values, then insert, update
' or delete checks concurrency under UPDLOCK, raises Updating, runs the SQL and raises Updated.
' The cursor row, mode, found flag and readers are instance fields, so calls on one instance must
' not overlap.
Imports System.Reflection
Imports System.Resources
Imports System.Data
Imports DE=System.Data.Common
Imports eal=Deklarit.Data
Imports eah=Deklarit.Data.Helpers
Imports df=Deklarit.Utils.DataSetUtil
Imports du=Deklarit.Utils
Imports DK=Deklarit
Imports System.ComponentModel
Imports System
Imports System.Globalization
Imports System.Text
#Region "DataAdapter"
Public Class eaMobileNewAssetDataAdapter
    Implements IDataAdapter, IeaMobileNewAssetDataAdapter
    ''' <summary>
    ''' Dataset the current call works on; each Fill, FillPage or Update replaces it with the
    ''' caller's set.
    ''' </summary>
    Private eaMobileNewAssetSet As eaMobileNewAssetDataSet
    ''' <summary>
    ''' Transaction handed to GetReadWriteConnection; Initialize fills it from the thread's named
    ''' data slot when it is still Nothing.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Cursor row shared by every step: scans write reader values into it, Update loops with it,
    ''' and each SQL command reads its key and columns from it.
    ''' </summary>
    Private roweaMobileNewAsset As eaMobileNewAssetDataSet.eaMobileNewAssetRow
    ''' <summary>
    ''' Statement type of the row being processed, taken from its RowState; an Insert value makes
    ''' the concurrency check return at once, and the value is passed to the Updating event.
    ''' </summary>
    Dim Gx_mode As System.Data.StatementType
    ''' <summary>
    ''' Stays Nothing until GetFillParameters is called; after that, Fill(dataSet) loads only the
    ''' row whose key is in the first parameter's Value.
    ''' </summary>
    Dim fillDataParameters As De.DbParameter()
    ''' <summary>
    ''' Column list in the fixed ordinal order 0 to 7 that ScanLoadEamobilenewasset reads by index;
    ''' reorder both together or values land in the wrong columns.
    ''' </summary>
    Private ReadOnly m_SelectString57 As String = "TM1.[MobileNewAssetID], TM1.[NewAssetNo], TM1.[NewAssetTypeCode], TM1.[NewAssetSiteBarcode], TM1.[NewAssetLocationCode], TM1.[NewAssetDescription], TM1.[NewAssetSerialNo], TM1.[NewAssetDepartmentCode]"
    ''' <summary>
    ''' Raised after each row's SQL has run, while the transaction is still open, so an exception
    ''' from a handler rolls back the whole Update.
    ''' </summary>
    Public Event eaMobileNewAssetUpdated As eaMobileNewAssetUpdateEventHandler
    ''' <summary>
    ''' Raised before each row's SQL runs, with the row and its statement type.
    ''' </summary>
    Public Event eaMobileNewAssetUpdating As eaMobileNewAssetUpdateEventHandler
    ''' <summary>
    ''' 1 when the last read found a row and 0 otherwise; FillByMobileNewAssetID turns it into its
    ''' Boolean result.
    ''' </summary>
    Dim RcdFound57 As Short
    Dim IsModified As Short
    Dim recordCount As Integer
    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim _Gxremove As Boolean
    Dim _Condition As Boolean
    Dim dsDefault As eal.DataStore
    Dim resourceManager As ResourceManager
    Dim resourceManagerTables As ResourceManager
    Dim sMode57 As System.Data.StatementType
    Dim connDefault As eal.ReadWriteConnection
    Dim cmeaMobileNewAssetSelect1 As eal.ReadWriteCommand
    Private eaMobileNewAssetSelect1 As System.Data.IDataReader
    Dim cmeaMobileNewAssetSelect4 As eal.ReadWriteCommand
    Private eaMobileNewAssetSelect4 As System.Data.IDataReader
    ''' <summary>
    ''' Snapshot of the row's values as first loaded; CheckOptimisticConcurrencyEamobilenewasset
    ''' compares them with the values now in the database.
    ''' </summary>
    Dim m__NewAssetNoOriginal As Object
    Dim m__NewAssetTypeCodeOriginal As Object
    Dim m__NewAssetSiteBarcodeOriginal As Object
    Dim m__NewAssetLocationCodeOriginal As Object
    Dim m__NewAssetDescriptionOriginal As Object
    Dim m__NewAssetSerialNoOriginal As Object
    Dim m__NewAssetDepartmentCodeOriginal As Object
    ''' <summary>
    ''' Runs at the start of each public operation, so no state is carried over from an earlier
    ''' call; Cleanup disposes the DataStore made here.
    ''' </summary>
    Private Sub InitializeMembers()
        eaMobileNewAssetSet = New eaMobileNewAssetDataSet
        Initialize()
        dsDefault = New eal.DataStore(New eal.SqlServer2005Handler, _
            "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As System.Data.IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

    ''' <summary>
    ''' The getter always returns Passthrough and the setter discards its value, so this setting has
    ''' no effect on the adapter.
    ''' </summary>
    Public Property [MissingMappingAction]() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; assigned values are dropped.
    ''' </summary>
    Public Property [MissingSchemaAction]() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property

    ''' <summary>
    ''' A new empty collection comes back on every read, so any mappings added to it are lost.
    ''' </summary>
    Public ReadOnly Property [TableMappings]() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New DE.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Runs no query and ignores schemaType; it returns an array copy of the tables already in the
    ''' dataset. For a set with no tables, the bound is -1 and the array is empty.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim dataTables As System.Data.DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(dataTables, 0)
		Return dataTables
	End Function

    ''' <summary>
    ''' Reads the key column from the record, converts it to Long and delegates, so a missing row
    ''' raises the not-found exception.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As eaMobileNewAssetDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CType(dataRecord.Item("MobileNewAssetID"), Long))
    End Function

    Public Overridable Function Fill(ByVal dataSet As eaMobileNewAssetDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord.Item("MobileNewAssetID"), Long))
    End Function

    ''' <summary>
    ''' Unlike FillByMobileNewAssetID, a missing key throws eaMobileNewAssetNotFoundException
    ''' instead of returning False; on success it always returns 0, not a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As eaMobileNewAssetDataSet, ByVal mobileNewAssetID As Long) As Integer Implements IeaMobileNewAssetDataAdapter.Fill
        If (Not FillByMobileNewAssetID(dataSet, mobileNewAssetID)) Then
            Throw New eaMobileNewAssetNotFoundException(String.Format(CultureInfo.InvariantCulture, _
                resourceManager.GetString("inex"), resourceManagerTables.GetString("eaMobileNewAsset")))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Has two modes. With no fill parameters, every row is loaded. Once GetFillParameters has run,
    ''' the first parameter's Value is parsed as Long via its string form, e.g. 42 loads only row
    ''' 42.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As eaMobileNewAssetDataSet) As Integer Implements IeaMobileNewAssetDataAdapter.Fill
        If fillDataParameters Is Nothing Then
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                eaMobileNewAssetSet = dataSet
                ' startRow 0 with maxRows -1 selects the unbounded SELECT shape with no TOP or
                ' paging.
                LoadChildEamobilenewasset(0, -1)
                ' Marks the loaded rows Unchanged, so a later Update writes only the rows the
                ' caller edits.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        Else
            Fill(dataSet, Long.Parse(fillDataParameters(0).Value.ToString))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Puts the key on a new row that is not in the table, so ScanByMobileNewAssetID can read its
    ''' parameter from roweaMobileNewAsset; returns True when at least one row was loaded.
    ''' </summary>
    Public Overridable Function FillByMobileNewAssetID(ByVal dataSet As eaMobileNewAssetDataSet, ByVal mobileNewAssetID As Long) As Boolean Implements IeaMobileNewAssetDataAdapter.FillByMobileNewAssetID
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        eaMobileNewAssetSet = dataSet
        roweaMobileNewAsset = eaMobileNewAssetSet.eaMobileNewAsset.NeweaMobileNewAssetRow()
        roweaMobileNewAsset.MobileNewAssetID = mobileNewAssetID
        Try
            LoadByMobileNewAssetID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' LoadDataEamobilenewasset sets this back to 1 when it loaded any row, even though the
        ' final read had cleared it.
        If RcdFound57 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' A typed set is filled in place. Any other DataSet is filled through a temporary typed set
    ''' that is then merged in, so the caller's set gains the eaMobileNewAsset table by Merge rules.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IeaMobileNewAssetDataAdapter.Fill
        eaMobileNewAssetSet = TryCast(dataSet, eaMobileNewAssetDataSet)
        If Not eaMobileNewAssetSet Is Nothing Then
            Return Fill(eaMobileNewAssetSet)
        Else
            eaMobileNewAssetSet = New eaMobileNewAssetDataSet
            Fill(eaMobileNewAssetSet)
            dataSet.Merge(eaMobileNewAssetSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' startRow is a zero-based offset and maxRows a page size. startRow 0 with maxRows 10 becomes
    ''' TOP 10; startRow 20 with maxRows 10 takes ROW_NUMBER 21 to 30; a negative maxRows loads
    ''' every row.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As eaMobileNewAssetDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaMobileNewAssetDataAdapter.FillPage
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        eaMobileNewAssetSet = dataSet
        Try
            LoadChildEamobilenewasset(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Cleanup runs even when the count query throws.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IeaMobileNewAssetDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' COUNT(*) returns a single value, read without locks; a DBNull result is reported as 0.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmeaMobileNewAssetSelect1 = connDefault.GetCommand( _
            "SELECT COUNT(*) FROM [eaMobileNewAsset] WITH (NOLOCK) ", False)
        eaMobileNewAssetSelect1 = cmeaMobileNewAssetSelect1.FetchData
        If eaMobileNewAssetSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = eaMobileNewAssetSelect1.GetInt32(0)
        End If
        eaMobileNewAssetSelect1.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Creates one Int64 parameter named MobileNewAssetID on the first call and returns that same
    ''' array on later calls. Setting its Value switches Fill(dataSet) to single-row mode.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dbParam1 As De.DbParameter = De.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
            dbParam1.ParameterName = "MobileNewAssetID"
            dbParam1.DbType = DbType.Int64
            fillDataParameters = New De.DbParameter() {dbParam1}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' CType requires an eaMobileNewAssetDataSet or Nothing; Nothing raises ArgumentException. All
    ''' changed rows are written in one transaction, and AcceptChanges runs only after Commit, so on
    ''' failure the dataset keeps its pending changes. Always returns 0.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IeaMobileNewAssetDataAdapter.Update
        InitializeMembers()
        eaMobileNewAssetSet = CType(dataSet, eaMobileNewAssetDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If eaMobileNewAssetSet Is Nothing = False Then
            Try
                connDefault.BeginTransaction()
                ' The loop variable is the shared cursor field, so every helper called below works
                ' on this row; ReadRowEamobilenewasset may swap it for a clone of a deleted row.
                For Each roweaMobileNewAsset In eaMobileNewAssetSet.eaMobileNewAsset
                    If eah.IsRowChanged(roweaMobileNewAsset) Then
                        ReadRowEamobilenewasset()
                        ' Added rows are inserted, rows flagged by ReadRowEamobilenewasset as
                        ' deleted are removed, and every other changed row is updated.
                        If roweaMobileNewAsset.RowState = DataRowState.Added Then
                            InsertEamobilenewasset()
                        ElseIf _Gxremove Then
                            Delete()
                        Else
                            UpdateEamobilenewasset()
                        End If
                    End If
                Next
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch ex As Exception
                ' Any failure in any row undoes the writes already made for earlier rows in this
                ' call.
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

    Private Sub LoadRowEamobilenewasset()
        AddRowEamobilenewasset()
    End Sub

    ''' <summary>
    ''' Sets the mode from RowState and snapshots the seven non-key columns for the concurrency
    ''' check. Added rows have no Original version, so their current values are taken; the check
    ''' skips inserts anyway.
    ''' </summary>
    Private Sub ReadRowEamobilenewasset()
            Gx_mode = du.Mode.FromRowState(roweaMobileNewAsset.RowState)
            If roweaMobileNewAsset.RowState <> DataRowState.Added Then
                m__NewAssetNoOriginal = roweaMobileNewAsset.Item("NewAssetNo", DataRowVersion.Original)
                m__NewAssetTypeCodeOriginal = roweaMobileNewAsset.Item("NewAssetTypeCode", DataRowVersion.Original)
                m__NewAssetSiteBarcodeOriginal = roweaMobileNewAsset.Item("NewAssetSiteBarcode", DataRowVersion.Original)
                m__NewAssetLocationCodeOriginal = roweaMobileNewAsset.Item("NewAssetLocationCode", DataRowVersion.Original)
                m__NewAssetDescriptionOriginal = roweaMobileNewAsset.Item("NewAssetDescription", DataRowVersion.Original)
                m__NewAssetSerialNoOriginal = roweaMobileNewAsset.Item("NewAssetSerialNo", DataRowVersion.Original)
                m__NewAssetDepartmentCodeOriginal = roweaMobileNewAsset.Item("NewAssetDepartmentCode", DataRowVersion.Original)
            Else
                m__NewAssetNoOriginal = roweaMobileNewAsset.Item("NewAssetNo")
                m__NewAssetTypeCodeOriginal = roweaMobileNewAsset.Item("NewAssetTypeCode")
                m__NewAssetSiteBarcodeOriginal = roweaMobileNewAsset.Item("NewAssetSiteBarcode")
                m__NewAssetLocationCodeOriginal = roweaMobileNewAsset.Item("NewAssetLocationCode")
                m__NewAssetDescriptionOriginal = roweaMobileNewAsset.Item("NewAssetDescription")
                m__NewAssetSerialNoOriginal = roweaMobileNewAsset.Item("NewAssetSerialNo")
                m__NewAssetDepartmentCodeOriginal = roweaMobileNewAsset.Item("NewAssetDepartmentCode")
            End If
            ' A Deleted DataRow refuses reads of its current version, so the cursor becomes a
            ' clone built from the original values; Delete then reads the key from the clone.
            _Gxremove = (roweaMobileNewAsset.RowState = DataRowState.Deleted)
            If _Gxremove Then
                roweaMobileNewAsset = DirectCast(df.CloneOriginalDataRow(roweaMobileNewAsset), eaMobileNewAssetDataSet.eaMobileNewAssetRow)
            End If
    End Sub

    ''' <summary>
    ''' Looks up one row by key without locks and copies its eight columns into the cursor row,
    ''' setting RcdFound57 to 1 on a hit and 0 on a miss.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim cmd As eal.ReadWriteCommand = connDefault.GetCommand( _
            "SELECT [MobileNewAssetID], [NewAssetNo], [NewAssetTypeCode], [NewAssetSiteBarcode], [NewAssetLocationCode], [NewAssetDescription], [NewAssetSerialNo], [NewAssetDepartmentCode] FROM [eaMobileNewAsset] WITH (NOLOCK) WHERE [MobileNewAssetID] = @MobileNewAssetID ", False)
        ' Parameters are added only to a command that has none yet, so the same command object
        ' never gets a second set.
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewAssetID", DbType.Int64))
        End If
        cmd.SetParameter(0, roweaMobileNewAsset.Item("MobileNewAssetID"))
        Dim r As IDataReader = cmd.FetchData
        If cmd.HasMoreRows Then
            RcdFound57 = 1
            roweaMobileNewAsset.Item("MobileNewAssetID") = dsDefault.Db.GetInt64(r, 0)
            roweaMobileNewAsset.Item("NewAssetNo") = dsDefault.Db.GetString(r, 1)
            roweaMobileNewAsset.Item("NewAssetTypeCode") = dsDefault.Db.GetString(r, 2)
            roweaMobileNewAsset.Item("NewAssetSiteBarcode") = dsDefault.Db.GetString(r, 3)
            roweaMobileNewAsset.Item("NewAssetLocationCode") = dsDefault.Db.GetString(r, 4)
            roweaMobileNewAsset.Item("NewAssetDescription") = dsDefault.Db.GetString(r, 5)
            roweaMobileNewAsset.Item("NewAssetSerialNo") = dsDefault.Db.GetString(r, 6)
            roweaMobileNewAsset.Item("NewAssetDepartmentCode") = dsDefault.Db.GetString(r, 7)
            sMode57 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode57
        Else
            RcdFound57 = 0
        End If
        r.Close()
    End Sub

    ''' <summary>
    ''' Skipped for inserts. The key is re-read WITH (UPDLOCK) inside the Update transaction, so the
    ''' row stays locked between this check and the write that follows.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyEamobilenewasset()
        If Gx_mode <> StatementType.Insert Then
            Dim cmd As eal.ReadWriteCommand = connDefault.GetCommand( _
                "SELECT [MobileNewAssetID], [NewAssetNo], [NewAssetTypeCode], [NewAssetSiteBarcode], [NewAssetLocationCode], [NewAssetDescription], [NewAssetSerialNo], [NewAssetDepartmentCode] FROM [eaMobileNewAsset] WITH (UPDLOCK) WHERE [MobileNewAssetID] = @MobileNewAssetID ", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewAssetID", DbType.Int64))
            End If
            cmd.SetParameter(0, roweaMobileNewAsset.Item("MobileNewAssetID"))
            Dim r As IDataReader = cmd.FetchData
            ' A lock reported by the command becomes eaMobileNewAssetDataLockedException, and the
            ' reader is closed first.
            If cmd.Locked Then
                r.Close()
                Throw New eaMobileNewAssetDataLockedException(String.Format(CultureInfo.InvariantCulture, _
                    resourceManager.GetString("lock"), resourceManagerTables.GetString("eaMobileNewAsset")))
            End If
            ' The comparison is split across two Ifs joined by _Condition. A missing row
            ' short-circuits the OrElse chain before any column is read. Example: loaded
            ' NewAssetNo "A1" against "A2" in the database raises DataChanged, and Update rolls
            ' back.
            _Condition = False
            If Not cmd.HasMoreRows OrElse Not du.StringUtil.ObjectStringEquals(m__NewAssetNoOriginal, dsDefault.Db.GetString(r, 1)) OrElse Not du.StringUtil.ObjectStringEquals(m__NewAssetTypeCodeOriginal, dsDefault.Db.GetString(r, 2)) OrElse Not du.StringUtil.ObjectStringEquals(m__NewAssetSiteBarcodeOriginal, dsDefault.Db.GetString(r, 3)) OrElse Not du.StringUtil.ObjectStringEquals(m__NewAssetLocationCodeOriginal, dsDefault.Db.GetString(r, 4)) OrElse Not du.StringUtil.ObjectStringEquals(m__NewAssetDescriptionOriginal, dsDefault.Db.GetString(r, 5)) Then
            _Condition = True
            End If
            If _Condition OrElse Not du.StringUtil.ObjectStringEquals(m__NewAssetSerialNoOriginal, dsDefault.Db.GetString(r, 6)) OrElse Not du.StringUtil.ObjectStringEquals(m__NewAssetDepartmentCodeOriginal, dsDefault.Db.GetString(r, 7)) Then
                r.Close()
                Throw New eaMobileNewAssetDataChangedException(String.Format(CultureInfo.InvariantCulture, _
                    resourceManager.GetString("waschg"), resourceManagerTables.GetString("eaMobileNewAsset")))
            End If
            r.Close()
        End If
    End Sub

    ''' <summary>
    ''' Gx_mode is Insert here, so the concurrency call returns at once. Updating fires before the
    ''' INSERT, so handlers see the row before it is written.
    ''' </summary>
    Private Sub InsertEamobilenewasset()
            CheckOptimisticConcurrencyEamobilenewasset()
            AfterConfirmEamobilenewasset()
            Dim cmd As eal.ReadWriteCommand = connDefault.GetCommand( _
                "INSERT INTO [eaMobileNewAsset] ([NewAssetNo], [NewAssetTypeCode], [NewAssetSiteBarcode], [NewAssetLocationCode], [NewAssetDescription], [NewAssetSerialNo], [NewAssetDepartmentCode]) VALUES (@NewAssetNo, @NewAssetTypeCode, @NewAssetSiteBarcode, @NewAssetLocationCode, @NewAssetDescription, @NewAssetSerialNo, @NewAssetDepartmentCode); SELECT SCOPE_IDENTITY()", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            ' Every text column is sent as a String parameter of size 50, in the same order as the
            ' VALUES list and the SetParameter indexes 0 to 6.
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewAssetNo", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewAssetTypeCode", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewAssetSiteBarcode", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewAssetLocationCode", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewAssetDescription", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewAssetSerialNo", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NewAssetDepartmentCode", DbType.String, 50))
        End If
        cmd.ErrorMask = cmd.ErrorMask Or eal.ErrorMask.DuplicateKey
        cmd.SetParameter(0, roweaMobileNewAsset.Item("NewAssetNo"))
        cmd.SetParameter(1, roweaMobileNewAsset.Item("NewAssetTypeCode"))
        cmd.SetParameter(2, roweaMobileNewAsset.Item("NewAssetSiteBarcode"))
        cmd.SetParameter(3, roweaMobileNewAsset.Item("NewAssetLocationCode"))
        cmd.SetParameter(4, roweaMobileNewAsset.Item("NewAssetDescription"))
        cmd.SetParameter(5, roweaMobileNewAsset.Item("NewAssetSerialNo"))
        cmd.SetParameter(6, roweaMobileNewAsset.Item("NewAssetDepartmentCode"))
        ' The batch's SELECT SCOPE_IDENTITY() returns the identity made by this INSERT.
        Dim r As IDataReader = cmd.FetchData
            ' SQL Server returns SCOPE_IDENTITY() as a decimal, so it is read with GetDecimal and
            ' converted. Writing it back gives the dataset row the key the database assigned.
            roweaMobileNewAsset.MobileNewAssetID = Convert.ToInt64(r.GetDecimal(0))
        r.Close()
        OneaMobileNewAssetUpdated(New eaMobileNewAssetEventArgs(roweaMobileNewAsset, StatementType.Insert))
        EndLevelEamobilenewasset()
    End Sub

    ''' <summary>
    ''' Writes all seven columns whether or not they changed, matched by key; the key parameter
    ''' comes last at index 7 to follow the SQL text.
    ''' </summary>
    Private Sub UpdateEamobilenewasset()
        CheckOptimisticConcurrencyEamobilenewasset()
        AfterConfirmEamobilenewasset()
        Dim cmd As eal.ReadWriteCommand = connDefault.GetCommand( _
            "UPDATE [eaMobileNewAsset] SET [NewAssetNo]=@NewAssetNo, [NewAssetTypeCode]=@NewAssetTypeCode, [NewAssetSiteBarcode]=@NewAssetSiteBarcode, [NewAssetLocationCode]=@NewAssetLocationCode, [NewAssetDescription]=@NewAssetDescription, [NewAssetSerialNo]=@NewAssetSerialNo, [NewAssetDepartmentCode]=@NewAssetDepartmentCode  WHERE [MobileNewAssetID] = @MobileNewAssetID", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@NewAssetNo", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@NewAssetTypeCode", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@NewAssetSiteBarcode", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@NewAssetLocationCode", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@NewAssetDescription", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@NewAssetSerialNo", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@NewAssetDepartmentCode", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewAssetID", DbType.Int64))
        End If
        cmd.SetParameter(0, roweaMobileNewAsset.Item("NewAssetNo"))
        cmd.SetParameter(1, roweaMobileNewAsset.Item("NewAssetTypeCode"))
        cmd.SetParameter(2, roweaMobileNewAsset.Item("NewAssetSiteBarcode"))
        cmd.SetParameter(3, roweaMobileNewAsset.Item("NewAssetLocationCode"))
        cmd.SetParameter(4, roweaMobileNewAsset.Item("NewAssetDescription"))
        cmd.SetParameter(5, roweaMobileNewAsset.Item("NewAssetSerialNo"))
        cmd.SetParameter(6, roweaMobileNewAsset.Item("NewAssetDepartmentCode"))
        cmd.SetParameter(7, roweaMobileNewAsset.Item("MobileNewAssetID"))
        cmd.ExecuteStmt()
        OneaMobileNewAssetUpdated(New eaMobileNewAssetEventArgs(roweaMobileNewAsset, StatementType.Update))
        EndLevelEamobilenewasset()
    End Sub

    ''' <summary>
    ''' Works on the clone made by ReadRowEamobilenewasset. The mode is forced to Delete before the
    ''' check, so the check runs and the Updating event reports Delete.
    ''' </summary>
    Private Sub Delete()
            Gx_mode = StatementType.Delete
            CheckOptimisticConcurrencyEamobilenewasset()
            AfterConfirmEamobilenewasset()
            Dim cmd As eal.ReadWriteCommand = connDefault.GetCommand( _
                "DELETE FROM [eaMobileNewAsset]  WHERE [MobileNewAssetID] = @MobileNewAssetID", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewAssetID", DbType.Int64))
            End If
            cmd.ErrorMask = cmd.ErrorMask Or eal.ErrorMask.ForeignKey
            cmd.SetParameter(0, roweaMobileNewAsset.Item("MobileNewAssetID"))
            cmd.ExecuteStmt()
            ' Updated is raised while the clone still holds its values, before Delete is called on
            ' it.
            OneaMobileNewAssetUpdated(New eaMobileNewAssetEventArgs(roweaMobileNewAsset, StatementType.Delete))
            roweaMobileNewAsset.Delete()
            ' The mode is saved and restored around EndLevelEamobilenewasset, so the value left
            ' after this call is the one set at the start.
            sMode57 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelEamobilenewasset()
            Gx_mode = sMode57
    End Sub

    Private Sub EndLevelEamobilenewasset()
        IsModified = 0
    End Sub

    ''' <summary>
    ''' Key lookup with the same three SELECT shapes as ScanStartEamobilenewasset plus a WHERE on
    ''' the key; FillByMobileNewAssetID passes maxRows -1, which picks the plain SELECT.
    ''' </summary>
    Private Sub ScanByMobileNewAssetID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[MobileNewAssetID] = @MobileNewAssetID"
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' With maxRows 5 this becomes SELECT TOP 5, ordered by key.
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString57 & "  FROM [eaMobileNewAsset] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MobileNewAssetID]"
            Else
                ' ROW_NUMBER is 1-based, so startRow 20 with maxRows 10 keeps rows 21 to 30. The
                ' extra DK_PAGENUM column comes after ordinal 7 and is never read.
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString57 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileNewAssetID] ) AS DK_PAGENUM   FROM [eaMobileNewAsset] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString57 & " FROM [eaMobileNewAsset] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MobileNewAssetID] "
        End If
        cmeaMobileNewAssetSelect4 = connDefault.GetCommand(scmdbuf, False)
        If cmeaMobileNewAssetSelect4.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileNewAssetSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewAssetID", DbType.Int64))
        End If
        cmeaMobileNewAssetSelect4.SetParameter(0, roweaMobileNewAsset.Item("MobileNewAssetID"))
        eaMobileNewAssetSelect4 = cmeaMobileNewAssetSelect4.FetchData
        ' Cleared before ScanLoadEamobilenewasset, which sets it to 1 only when the reader has a
        ' row.
        RcdFound57 = 0
        ScanLoadEamobilenewasset()
        LoadDataEamobilenewasset(maxRows)
    End Sub

    ''' <summary>
    ''' Whole-table scan used by Fill and FillPage; m_WhereString is emptied so no key filter or
    ''' parameter is used.
    ''' </summary>
    Private Sub ScanStartEamobilenewasset(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString57 & "  FROM [eaMobileNewAsset] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MobileNewAssetID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString57 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileNewAssetID] ) AS DK_PAGENUM   FROM [eaMobileNewAsset] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString57 & " FROM [eaMobileNewAsset] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[MobileNewAssetID] "
        End If
        cmeaMobileNewAssetSelect4 = connDefault.GetCommand(scmdbuf, False)
        eaMobileNewAssetSelect4 = cmeaMobileNewAssetSelect4.FetchData
        RcdFound57 = 0
        ScanLoadEamobilenewasset()
        LoadDataEamobilenewasset(maxRows)
    End Sub

    ''' <summary>
    ''' Advances the reader and stores the result in HasMoreRows, which ScanLoadEamobilenewasset
    ''' checks before it copies values.
    ''' </summary>
    Private Sub ScanNextEamobilenewasset()
        cmeaMobileNewAssetSelect4.HasMoreRows = eaMobileNewAssetSelect4.Read
        RcdFound57 = 0
        ScanLoadEamobilenewasset()
    End Sub

    ''' <summary>
    ''' Copies reader ordinals 0 to 7 into the cursor row, matching the order of m_SelectString57;
    ''' when no row is left, the cursor row keeps its old values.
    ''' </summary>
    Private Sub ScanLoadEamobilenewasset()
        Gx_mode = StatementType.Select
        If cmeaMobileNewAssetSelect4.HasMoreRows Then
            RcdFound57 = 1
            roweaMobileNewAsset.Item("MobileNewAssetID") = dsDefault.Db.GetInt64(eaMobileNewAssetSelect4, 0)
            roweaMobileNewAsset.Item("NewAssetNo") = dsDefault.Db.GetString(eaMobileNewAssetSelect4, 1)
            roweaMobileNewAsset.Item("NewAssetTypeCode") = dsDefault.Db.GetString(eaMobileNewAssetSelect4, 2)
            roweaMobileNewAsset.Item("NewAssetSiteBarcode") = dsDefault.Db.GetString(eaMobileNewAssetSelect4, 3)
            roweaMobileNewAsset.Item("NewAssetLocationCode") = dsDefault.Db.GetString(eaMobileNewAssetSelect4, 4)
            roweaMobileNewAsset.Item("NewAssetDescription") = dsDefault.Db.GetString(eaMobileNewAssetSelect4, 5)
            roweaMobileNewAsset.Item("NewAssetSerialNo") = dsDefault.Db.GetString(eaMobileNewAssetSelect4, 6)
            roweaMobileNewAsset.Item("NewAssetDepartmentCode") = dsDefault.Db.GetString(eaMobileNewAssetSelect4, 7)
        End If
    End Sub

    Private Sub ScanEndEamobilenewasset()
        eaMobileNewAssetSelect4.Close()
    End Sub

    Private Sub AfterConfirmEamobilenewasset()
        OneaMobileNewAssetUpdating(New eaMobileNewAssetEventArgs(roweaMobileNewAsset, Gx_mode))
    End Sub

    Private Sub CreateNewRowEamobilenewasset()
        roweaMobileNewAsset = eaMobileNewAssetSet.eaMobileNewAsset.NeweaMobileNewAssetRow
    End Sub

    ''' <summary>
    ''' Starts the cursor on a fresh row not yet in the table. BeginLoadData suspends constraints
    ''' during the load, so EnforceConstraints is restored afterwards to the caller's setting.
    ''' </summary>
    Private Sub LoadChildEamobilenewasset(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowEamobilenewasset()
        Dim enforceConstraints As Boolean = eaMobileNewAssetSet.EnforceConstraints
        eaMobileNewAssetSet.eaMobileNewAsset.BeginLoadData()
        ScanStartEamobilenewasset(startRow, maxRows)
        eaMobileNewAssetSet.eaMobileNewAsset.EndLoadData()
        eaMobileNewAssetSet.EnforceConstraints = enforceConstraints
    End Sub

    ''' <summary>
    ''' Each pass adds the cursor row to the table, starts a fresh cursor row and reads the next
    ''' record. count starts at 0 and only grows, so maxRows -1 never stops the loop; maxRows 10
    ''' stops it after 10 rows.
    ''' </summary>
    Private Sub LoadDataEamobilenewasset(ByVal maxRows As Integer)
        Dim count As Integer = 0
        If (RcdFound57 <> 0) Then
            ScanLoadEamobilenewasset()
            While ((RcdFound57 <> 0) AndAlso (count <> maxRows))
                count += 1
                LoadRowEamobilenewasset()
                CreateNewRowEamobilenewasset()
                ScanNextEamobilenewasset()
            End While
        End If
        ' The last ScanNextEamobilenewasset leaves RcdFound57 at 0 once the reader runs out, so it
        ' is set back to 1 whenever any row was loaded.
        If count > 0 Then
            RcdFound57 = 1
        End If
        ' The unused fresh row made in the last pass is never added to the table.
        ScanEndEamobilenewasset()
        ' Points the cursor at the table's last row. On an empty table it stays on the row that
        ' was never added.
        If eaMobileNewAssetSet.eaMobileNewAsset.Count > 0 Then
            roweaMobileNewAsset = eaMobileNewAssetSet.eaMobileNewAsset.Item(eaMobileNewAssetSet.eaMobileNewAsset.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Unlike LoadChildEamobilenewasset, it keeps the current cursor row, because that row carries
    ''' the key the WHERE parameter needs.
    ''' </summary>
    Private Sub LoadByMobileNewAssetID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = eaMobileNewAssetSet.EnforceConstraints
        eaMobileNewAssetSet.eaMobileNewAsset.BeginLoadData()
        ScanByMobileNewAssetID(startRow, maxRows)
        eaMobileNewAssetSet.eaMobileNewAsset.EndLoadData()
        eaMobileNewAssetSet.EnforceConstraints = enforceConstraints
        If eaMobileNewAssetSet.eaMobileNewAsset.Count > 0 Then
            roweaMobileNewAsset = eaMobileNewAssetSet.eaMobileNewAsset.Item(eaMobileNewAssetSet.eaMobileNewAsset.Count - 1)
        End If
    End Sub

    Private Sub AddRowEamobilenewasset()
        eaMobileNewAssetSet.eaMobileNewAsset.AddeaMobileNewAssetRow(roweaMobileNewAsset)
    End Sub

    Private Sub OneaMobileNewAssetUpdated(ByVal e As eaMobileNewAssetEventArgs)
        RaiseEvent eaMobileNewAssetUpdated(Me, e)
    End Sub

    Private Sub OneaMobileNewAssetUpdating(ByVal e As eaMobileNewAssetEventArgs)
        RaiseEvent eaMobileNewAssetUpdating(Me, e)
    End Sub

    ''' <summary>
    ''' Each public call builds a new DataStore in InitializeMembers, so disposing it here ends that
    ''' call's store.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets all per-call state; the original-value snapshots start as new placeholder objects
    ''' until ReadRowEamobilenewasset fills them.
    ''' </summary>
    Private Sub Initialize()
            resourceManager = DK.Utils.ResourceManager.Instance
            resourceManagerTables = New ResourceManager("Tables", _
                System.Reflection.Assembly.GetExecutingAssembly)
            RcdFound57 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__NewAssetNoOriginal = New Object
            m__NewAssetTypeCodeOriginal = New Object
            m__NewAssetSiteBarcodeOriginal = New Object
            m__NewAssetLocationCodeOriginal = New Object
            m__NewAssetDescriptionOriginal = New Object
            m__NewAssetSerialNoOriginal = New Object
            m__NewAssetDepartmentCodeOriginal = New Object
            _Condition = False
            IsModified = 0
            m_WhereString = ""
            ' transaction is the Transaction property under VB's case-insensitive names. An
            ' explicitly set transaction takes priority; otherwise one stored in the thread's
            ' named slot is joined.
            If transaction Is Nothing Then
                transaction = CType(System.Threading.Thread.GetData(
                    System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)),
                    System.Data.IDbTransaction)
            End If
    End Sub

#Region "EventArgs"
    ''' <summary>
    ''' Carries the row and the statement type to Updating and Updated handlers; Row can be
    ''' reassigned by a handler.
    ''' </summary>
    Public Class eaMobileNewAssetEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As eaMobileNewAssetDataSet.eaMobileNewAssetRow, ByVal statementType As System.Data.StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Private m_statementType As StatementType
        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Private m_dataRow As eaMobileNewAssetDataSet.eaMobileNewAssetRow
        Public Property Row() As eaMobileNewAssetDataSet.eaMobileNewAssetRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal value As eaMobileNewAssetDataSet.eaMobileNewAssetRow)
                m_dataRow = value
            End Set
        End Property
    End Class
#End Region
#Region "New Exceptions"
    ''' <summary>
    ''' Thrown by Fill with a key when no row has that key; the protected constructor supports
    ''' serialization.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class eaMobileNewAssetNotFoundException
        Inherits DK.DataNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New( _
            ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by the concurrency check when the command reports the row as locked.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class eaMobileNewAssetDataLockedException
        Inherits DK.DataLockedException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New( _
            ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown when the row is gone or any compared column differs from the values first loaded.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class eaMobileNewAssetDataChangedException
        Inherits DK.DataChangedException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New( _
            ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
#End Region

    ''' <summary>
    ''' Signature shared by the Updating and Updated events.
    ''' </summary>
    Public Delegate Sub eaMobileNewAssetUpdateEventHandler(ByVal sender As Object, ByVal e As eaMobileNewAssetEventArgs)
End Class
#End Region
