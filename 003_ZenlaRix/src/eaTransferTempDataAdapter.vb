' Loads rows of the eaTransferTemp SQL Server table into a typed eaTransferTempDataSet and writes
' row changes back to it. Every fill path opens a connection through a fresh DataStore, runs a
' SELECT and walks its reader. Each record is copied into a detached row held in
' roweaTransferTemp, and that row is then added to the table. Update walks the changed rows inside
' one transaction and captures each row's original values. It re-reads the database row under an
' update lock to compare, then inserts, updates or deletes it, raising eaTransferTempUpdating
' before each statement and eaTransferTempUpdated after it. Public entry points call
' InitializeMembers first and Cleanup last, and all per-call state lives in instance fields that
' each call resets.
Imports System.Reflection
Imports System.Resources
Imports System.Globalization
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Runtime.Serialization
Imports Deklarit.Data

Imports Deklarit
Imports System.Data
Imports System.Data.Common

''' <summary>
''' Implements both the standard IDataAdapter contract and the table-specific interface, so callers
''' can use either the generic DataSet overloads or the typed ones.
''' </summary>
Public Class eaTransferTempDataAdapter
    Implements IDataAdapter
    Implements IeaTransferTempDataAdapter

    ''' <summary>
    ''' Dataset being filled or saved by the current call; each public method replaces it with the
    ''' caller's dataset.
    ''' </summary>
    Private eaTransferTempSet As eaTransferTempDataSet
    ''' <summary>
    ''' Transaction handed to GetReadWriteConnection; when it is Nothing, Initialize takes one from
    ''' the thread's named data slot instead.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Cursor row: during scans it is a detached row that receives one record's values before being
    ''' added; during Update it is the row being written, or a clone of its original values for
    ''' deletes.
    ''' </summary>
    Private roweaTransferTemp As eaTransferTempDataSet.eaTransferTempRow
    ''' <summary>
    ''' Created lazily by GetFillParameters; once it exists, the parameterless typed Fill loads only
    ''' the ID held in its first parameter.
    ''' </summary>
    Private fillDataParameters As DbParameter()

    Public Sub New()
        ' Column list with alias TM1 shared by every scan query; its order (ID, Type, AssetNo,
        ' Date, ContactID, DueDate) must match the reader ordinals 0 to 5 used in
        ' ScanLoadEatransfertemp.
        m_SelectString66 = "TM1.[eaTranferTempID], TM1.[eaTranferTempType], TM1.[eaTranferTempAssetNo], TM1.[eaTranferTempDate], TM1.[eaTranferTempContactID], TM1.[eaTranferTempDueDate]"
    End Sub

    ''' <summary>
    ''' Resets per-call state and builds a new DataStore on the configured SqlClient connection
    ''' string; it must run before connDefault is obtained, because Cleanup disposes the previous
    ''' DataStore.
    ''' </summary>
    Private Sub InitializeMembers()
        eaTransferTempSet = New eaTransferTempDataSet
        Me.Initialize()
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Always reports Passthrough; the setter discards whatever is assigned.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; the setter discards whatever is assigned.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new empty collection on each read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Reads nothing from the database and ignores schemaType; it returns an array of the tables
    ''' the dataset already holds (upper bound Count - 1 gives exactly Count slots).
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema

        Dim ret As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(ret, 0)
        Return ret
    End Function

    ''' <summary>
    ''' Takes the key from the record's eaTranferTempID column and loads by that key; the DataRow
    ''' overload below does the same.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As eaTransferTempDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Me.Fill(dataSet, CLng(dataRecord("eaTranferTempID")))
    End Function

    Public Overridable Function Fill(ByVal dataSet As eaTransferTempDataSet, ByVal dataRecord As DataRow) As Integer
        Return Me.Fill(dataSet, CLng(dataRecord("eaTranferTempID")))
    End Function

    ''' <summary>
    ''' Loads a single row by key and throws eaTransferTempNotFoundException, with the localized
    ''' "inex" message formatted with the table name, when nothing matches; the return value is 0
    ''' rather than a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As eaTransferTempDataSet, ByVal eaTranferTempID As Long) As Integer Implements IeaTransferTempDataAdapter.Fill

        If Not FillByeaTranferTempID(dataSet, eaTranferTempID) Then
            Throw New eaTransferTempNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("eaTransferTemp")))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' When fill parameters exist, the first parameter's Value is parsed as the key and a single
    ''' row is loaded; otherwise every row in the table is loaded.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As eaTransferTempDataSet) As Integer Implements IeaTransferTempDataAdapter.Fill

        If Not (fillDataParameters Is Nothing) Then
            Me.Fill(dataSet, Long.Parse(fillDataParameters(0).Value.ToString()))
        Else

            Try
                Me.InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.eaTransferTempSet = dataSet
                ' maxRows -1 selects the unbounded query with no TOP or row-number window.
                Me.LoadChildEatransfertemp(0, -1)
                ' Marks the loaded rows Unchanged, so a later Update with no edits issues no
                ' statements.
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns True when at least one row with the key was loaded. Unlike Fill(dataSet, ID), it
    ''' does not throw when no row is found.
    ''' </summary>
    Public Overridable Function FillByeaTranferTempID(ByVal dataSet As eaTransferTempDataSet, ByVal eaTranferTempID As Long) As Boolean Implements IeaTransferTempDataAdapter.FillByeaTranferTempID

        Me.InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.eaTransferTempSet = dataSet
        ' The new row is detached and carries only the key, which ScanByeaTranferTempID reads as
        ' its query parameter; the scan then overwrites its columns and adds it.
        roweaTransferTemp = Me.eaTransferTempSet.eaTransferTemp.NeweaTransferTempRow
        roweaTransferTemp.eaTranferTempID = eaTranferTempID
        Try
            Me.LoadByeaTranferTempID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' LoadDataEatransfertemp leaves RcdFound66 at 1 when it fetched at least one row.
        If RcdFound66 = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' A typed dataset is filled directly. Any other DataSet gets a temporary typed dataset that is
    ''' filled and then merged in, which adds the eaTransferTemp table to the caller's dataset.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IeaTransferTempDataAdapter.Fill

        If dataSet Is Nothing Then
            Throw New System.ArgumentNullException("dataSet")
        End If
        ' TryCast yields Nothing when the DataSet is not an eaTransferTempDataSet.
        Me.eaTransferTempSet = TryCast(dataSet, eaTransferTempDataSet)

        If Not (Me.eaTransferTempSet Is Nothing) Then
            Return Me.Fill(Me.eaTransferTempSet)
        Else

            Me.eaTransferTempSet = New eaTransferTempDataSet
            Me.Fill(Me.eaTransferTempSet)
            dataSet.Merge(Me.eaTransferTempSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' startRow is a zero-based offset and maxRows is the page size; for example, startRow 20 and
    ''' maxRows 10 produce the row-number window 21 to 30. startRow 0 uses TOP 10 instead, and a
    ''' negative maxRows loads everything and ignores startRow.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As eaTransferTempDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaTransferTempDataAdapter.FillPage
        Me.InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.eaTransferTempSet = dataSet

        Try
            Me.LoadChildEatransfertemp(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts every row in the table; because the query uses NOLOCK, rows from uncommitted
    ''' transactions can be included.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IeaTransferTempDataAdapter.GetRecordCount
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCount
        Finally
            Me.Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        cmeaTransferTempSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [eaTransferTemp] WITH (NOLOCK) ", False)

        eaTransferTempSelect1 = cmeaTransferTempSelect1.FetchData

        ' COUNT(*) is mapped to 0 when the reader returns DBNull.
        If eaTransferTempSelect1.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            Me.recordCount = eaTransferTempSelect1.GetInt32(0)
        End If
        Me.eaTransferTempSelect1.Close()

        Return Me.recordCount
    End Function

    ''' <summary>
    ''' Builds one Int64 parameter through the SqlClient provider factory on first use and returns
    ''' the same array afterwards, so a Value set by the caller is what the next parameterless Fill
    ''' uses.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

        If fillDataParameters Is Nothing Then

            Dim param As DbParameter = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter

            param.ParameterName = "eaTranferTempID"
            param.DbType = DbType.Int64

            fillDataParameters = New DbParameter() {param}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Writes all changed rows in one transaction. Any exception, including one thrown by an event
    ''' handler, rolls the whole batch back and is rethrown. AcceptChanges runs only after the
    ''' commit succeeds, so on failure the dataset keeps its pending changes.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IeaTransferTempDataAdapter.Update

        Me.InitializeMembers()
        Me.eaTransferTempSet = CType(dataSet, eaTransferTempDataSet)
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' CType turns a Nothing dataset into Nothing, which ends up here as an ArgumentException
        ' with the "nulldset" message.
        If Not (Me.eaTransferTempSet Is Nothing) Then
            Try
                connDefault.BeginTransaction()
                Dim row As eaTransferTempDataSet.eaTransferTempRow
                For Each row In Me.eaTransferTempSet.eaTransferTemp
                    Me.roweaTransferTemp = row
                    ' Rows the helper reports as unchanged are skipped with no database call.
                    If Not Deklarit.Data.Helpers.IsRowChanged(roweaTransferTemp) Then
                        Continue For
                    End If
                    ' Must run before the branch below: it sets Gx_mode, captures the original
                    ' values for the concurrency check and sets _Gxremove.
                    Me.ReadRowEatransfertemp()
                    ' Added rows are inserted, Deleted rows (flagged by _Gxremove) are deleted,
                    ' and all others are updated.
                    If Me.roweaTransferTemp.RowState = DataRowState.Added Then
                        Me.InsertEatransfertemp()
                    ElseIf Me._Gxremove Then
                        Me.Delete()
                    Else
                        Me.UpdateEatransfertemp()
                    End If
                Next
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch e As Exception
                connDefault.Rollback()
                Throw e
            Finally
                Me.Cleanup()
            End Try
        Else
            Throw New System.ArgumentException(Me.resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Appends the current cursor row to the table being filled.
    ''' </summary>
    Private Sub LoadRowEatransfertemp()
        Me.AddRowEatransfertemp()
    End Sub

    ''' <summary>
    ''' Prepares the cursor row for writing. Gx_mode comes from the RowState, and the two dates are
    ''' normalized: milliseconds are dropped from Date and the time part from DueDate, which is sent
    ''' as DbType.Date.
    ''' </summary>
    Private Sub ReadRowEatransfertemp()
        Me.Gx_mode = Deklarit.Utils.Mode.FromRowState(roweaTransferTemp.RowState)
        ' A Deleted row has no current version, so its columns cannot be written.
        If Me.roweaTransferTemp.RowState <> DataRowState.Deleted Then
            Me.roweaTransferTemp("eaTranferTempDate") = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(Me.roweaTransferTemp("eaTranferTempDate"))
            Me.roweaTransferTemp("eaTranferTempDueDate") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(Me.roweaTransferTemp("eaTranferTempDueDate"))
        End If
        ' Non-added rows use their Original version as the baseline for the concurrency check. An
        ' Added row has no Original version, so its current values are used.
        If Me.roweaTransferTemp.RowState <> DataRowState.Added Then
            Me.m__eaTranferTempTypeOriginal = Me.roweaTransferTemp("eaTranferTempType", DataRowVersion.Original)
            Me.m__eaTranferTempAssetNoOriginal = Me.roweaTransferTemp("eaTranferTempAssetNo", DataRowVersion.Original)
            Me.m__eaTranferTempDateOriginal = Me.roweaTransferTemp("eaTranferTempDate", DataRowVersion.Original)
            Me.m__eaTranferTempContactIDOriginal = Me.roweaTransferTemp("eaTranferTempContactID", DataRowVersion.Original)
            Me.m__eaTranferTempDueDateOriginal = Me.roweaTransferTemp("eaTranferTempDueDate", DataRowVersion.Original)
        Else
            Me.m__eaTranferTempTypeOriginal = Me.roweaTransferTemp("eaTranferTempType")
            Me.m__eaTranferTempAssetNoOriginal = Me.roweaTransferTemp("eaTranferTempAssetNo")
            Me.m__eaTranferTempDateOriginal = Me.roweaTransferTemp("eaTranferTempDate")
            Me.m__eaTranferTempContactIDOriginal = Me.roweaTransferTemp("eaTranferTempContactID")
            Me.m__eaTranferTempDueDateOriginal = Me.roweaTransferTemp("eaTranferTempDueDate")
        End If
        ' For a deleted row, the cursor is replaced by a clone of its original values so that
        ' later column reads succeed.
        Me._Gxremove = Me.roweaTransferTemp.RowState = DataRowState.Deleted
        If Me._Gxremove Then
            Me.roweaTransferTemp = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(Me.roweaTransferTemp), eaTransferTempDataSet.eaTransferTempRow)
        End If
    End Sub

    ''' <summary>
    ''' Reads one row by the cursor row's key into that row and sets RcdFound66 to 1 or 0. Gx_mode
    ''' ends as it was on entry.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim cmd As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WITH (NOLOCK) WHERE [eaTranferTempID] = @eaTranferTempID ", False)

        ' Parameters are attached only when the command has none; a command that already carries
        ' them is reused with new values.
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempID", DbType.Int64))
        End If
        cmd.SetParameter(0, Me.roweaTransferTemp("eaTranferTempID"))

        Dim myDataReader As IDataReader = cmd.FetchData

        If cmd.HasMoreRows Then
            Me.RcdFound66 = 1
            roweaTransferTemp("eaTranferTempID") = dsDefault.Db.GetInt64(myDataReader, 0)
            roweaTransferTemp("eaTranferTempType") = dsDefault.Db.GetInt32(myDataReader, 1)
            roweaTransferTemp("eaTranferTempAssetNo") = dsDefault.Db.GetString(myDataReader, 2)
            roweaTransferTemp("eaTranferTempDate") = dsDefault.Db.GetDateTime(myDataReader, 3)
            roweaTransferTemp("eaTranferTempContactID") = dsDefault.Db.GetInt32(myDataReader, 4)
            roweaTransferTemp("eaTranferTempDueDate") = dsDefault.Db.GetDateTime(myDataReader, 5)
            Me.sMode66 = Me.Gx_mode
            Me.Gx_mode = StatementType.Select
            Me.Gx_mode = Me.sMode66
        Else
            Me.RcdFound66 = 0
        End If
        myDataReader.Close()
    End Sub

    ''' <summary>
    ''' Inserts are skipped. Other writes re-read the row WITH (UPDLOCK), so it stays locked until
    ''' the surrounding transaction ends. A row the command reports as locked raises the locked
    ''' exception. A missing row, or any column differing from the captured original, raises the
    ''' changed exception. For example, if the row was loaded with Type 3 and now holds 4, Equals
    ''' fails and Update rolls back.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyEatransfertemp()
        If Me.Gx_mode <> StatementType.Insert Then
            Dim cmd As Deklarit.Data.ReadWriteCommand
            cmd = connDefault.GetCommand("SELECT [eaTranferTempID], [eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate] FROM [eaTransferTemp] WITH (UPDLOCK) WHERE [eaTranferTempID] = @eaTranferTempID ", False)
            If cmd.IDbCommand.Parameters.Count = 0 Then
                cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempID", DbType.Int64))
            End If
            cmd.SetParameter(0, Me.roweaTransferTemp("eaTranferTempID"))
            Dim myDataReader As IDataReader = cmd.FetchData
            If cmd.Locked Then
                myDataReader.Close()
                Throw New eaTransferTempDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("eaTransferTemp")))
            End If
            ' Each column uses its own comparison: Equals for the two integers, a string helper
            ' for AssetNo, date-time for Date and date-only for DueDate.
            If Not (cmd.HasMoreRows) OrElse Not (Me.m__eaTranferTempTypeOriginal.Equals(dsDefault.Db.GetInt32(myDataReader, 1))) OrElse Not (Deklarit.Utils.StringUtil.ObjectStringEquals(Me.m__eaTranferTempAssetNoOriginal, dsDefault.Db.GetString(myDataReader, 2))) OrElse Not (Deklarit.Utils.DateTimeUtil.ObjectDateTimeEquals(Me.m__eaTranferTempDateOriginal, dsDefault.Db.GetDateTime(myDataReader, 3))) OrElse Not (Me.m__eaTranferTempContactIDOriginal.Equals(dsDefault.Db.GetInt32(myDataReader, 4))) OrElse Not (Deklarit.Utils.DateTimeUtil.ObjectDateEquals(Me.m__eaTranferTempDueDateOriginal, dsDefault.Db.GetDateTime(myDataReader, 5))) Then
                myDataReader.Close()
                Throw New eaTransferTempDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("eaTransferTemp")))
            End If
            myDataReader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs the concurrency check and the Updating event, then inserts without the ID.
    ''' SCOPE_IDENTITY returns the new identity as a decimal, which is converted to Int64 and
    ''' written back to the row so Updated handlers see the database key.
    ''' </summary>
    Private Sub InsertEatransfertemp()
        Me.CheckOptimisticConcurrencyEatransfertemp()
        Me.AfterConfirmEatransfertemp()

        Dim cmd As Deklarit.Data.ReadWriteCommand
        cmd = connDefault.GetCommand("INSERT INTO [eaTransferTemp] ([eaTranferTempType], [eaTranferTempAssetNo], [eaTranferTempDate], [eaTranferTempContactID], [eaTranferTempDueDate]) VALUES (@eaTranferTempType, @eaTranferTempAssetNo, @eaTranferTempDate, @eaTranferTempContactID, @eaTranferTempDueDate); SELECT SCOPE_IDENTITY()", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempType", DbType.Int32))
            ' The asset number parameter is sized to 50 characters.
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempAssetNo", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempDate", DbType.DateTime))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempContactID", DbType.Int32))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempDueDate", DbType.Date))
        End If
        cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
        cmd.SetParameter(0, Me.roweaTransferTemp("eaTranferTempType"))
        cmd.SetParameter(1, Me.roweaTransferTemp("eaTranferTempAssetNo"))
        cmd.SetParameterDateTimeObject(2, Me.roweaTransferTemp("eaTranferTempDate"))
        cmd.SetParameter(3, Me.roweaTransferTemp("eaTranferTempContactID"))
        cmd.SetParameterDateObject(4, Me.roweaTransferTemp("eaTranferTempDueDate"))

        Dim myDataReader As IDataReader = cmd.FetchData
        roweaTransferTemp.eaTranferTempID = System.Convert.ToInt64(myDataReader.GetDecimal(0))
        myDataReader.Close()
        Me.OneaTransferTempUpdated(New eaTransferTempEventArgs(roweaTransferTemp, StatementType.Insert))
        Me.EndLevelEatransfertemp()
    End Sub

    ''' <summary>
    ''' Updates by key only; the concurrency check just before, in the same transaction, locks the
    ''' row and compares its values. The SetParameter indices 0 to 5 must follow the order in which
    ''' the parameters were added.
    ''' </summary>
    Private Sub UpdateEatransfertemp()
        Me.CheckOptimisticConcurrencyEatransfertemp()
        Me.AfterConfirmEatransfertemp()

        Dim cmd As Deklarit.Data.ReadWriteCommand
        cmd = connDefault.GetCommand("UPDATE [eaTransferTemp] SET [eaTranferTempType]=@eaTranferTempType, [eaTranferTempAssetNo]=@eaTranferTempAssetNo, [eaTranferTempDate]=@eaTranferTempDate, [eaTranferTempContactID]=@eaTranferTempContactID, [eaTranferTempDueDate]=@eaTranferTempDueDate  WHERE [eaTranferTempID] = @eaTranferTempID", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempType", DbType.Int32))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempAssetNo", DbType.String, 50))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempDate", DbType.DateTime))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempContactID", DbType.Int32))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempDueDate", DbType.Date))
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempID", DbType.Int64))
        End If
        cmd.SetParameter(0, Me.roweaTransferTemp("eaTranferTempType"))
        cmd.SetParameter(1, Me.roweaTransferTemp("eaTranferTempAssetNo"))
        cmd.SetParameterDateTimeObject(2, Me.roweaTransferTemp("eaTranferTempDate"))
        cmd.SetParameter(3, Me.roweaTransferTemp("eaTranferTempContactID"))
        cmd.SetParameterDateObject(4, Me.roweaTransferTemp("eaTranferTempDueDate"))
        cmd.SetParameter(5, Me.roweaTransferTemp("eaTranferTempID"))
        cmd.ExecuteStmt()
        Me.OneaTransferTempUpdated(New eaTransferTempEventArgs(roweaTransferTemp, StatementType.Update))
        Me.EndLevelEatransfertemp()
    End Sub

    ''' <summary>
    ''' Gx_mode is forced to Delete so the concurrency check and the Updating event both see a
    ''' delete. After the statement, Delete is called on the cursor row, which for deletes is the
    ''' clone of the original values.
    ''' </summary>
    Private Sub Delete()
        Me.Gx_mode = StatementType.Delete
        Me.CheckOptimisticConcurrencyEatransfertemp()
        Me.AfterConfirmEatransfertemp()
        Dim cmd As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("DELETE FROM [eaTransferTemp]  WHERE [eaTranferTempID] = @eaTranferTempID", False)
        If cmd.IDbCommand.Parameters.Count = 0 Then
            cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempID", DbType.Int64))
        End If
        ' Adds ForeignKey to the command's error mask before the DELETE runs.
        cmd.ErrorMask = cmd.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        cmd.SetParameter(0, Me.roweaTransferTemp("eaTranferTempID"))
        cmd.ExecuteStmt()
        Me.OneaTransferTempUpdated(New eaTransferTempEventArgs(roweaTransferTemp, StatementType.Delete))
        Me.roweaTransferTemp.Delete()

        Me.sMode66 = Me.Gx_mode
        Me.Gx_mode = StatementType.Delete
        Me.EndLevelEatransfertemp()
        Me.Gx_mode = Me.sMode66
    End Sub

    ''' <summary>
    ''' Clears the modified flag after each row is written.
    ''' </summary>
    Private Sub EndLevelEatransfertemp()
        Me.IsModified = 0
    End Sub

    ''' <summary>
    ''' Key-filtered scan with the same paging rules as ScanStartEatransfertemp. RcdFound66 is
    ''' reset, and ScanLoadEatransfertemp sets it to 1 only if the reader has a first record.
    ''' </summary>
    Private Sub ScanByeaTranferTempID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[eaTranferTempID] = @eaTranferTempID"

        If maxRows >= 0 Then
            If startRow = 0 Then
                Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString66 + "  FROM [eaTransferTemp] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[eaTranferTempID]"
            Else
                Me.scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString66 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[eaTranferTempID] ) AS DK_PAGENUM   FROM [eaTransferTemp] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            Me.scmdbuf = "SELECT " + m_SelectString66 + " FROM [eaTransferTemp] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[eaTranferTempID] "
        End If
        cmeaTransferTempSelect4 = connDefault.GetCommand(Me.scmdbuf, False)
        If cmeaTransferTempSelect4.IDbCommand.Parameters.Count = 0 Then
            cmeaTransferTempSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaTranferTempID", DbType.Int64))
        End If
        cmeaTransferTempSelect4.SetParameter(0, Me.roweaTransferTemp("eaTranferTempID"))
        eaTransferTempSelect4 = cmeaTransferTempSelect4.FetchData
        Me.RcdFound66 = 0
        Me.ScanLoadEatransfertemp()
        Me.LoadDataEatransfertemp(maxRows)
    End Sub

    ''' <summary>
    ''' Unfiltered scan; the empty WHERE string makes the three query forms differ only in their
    ''' paging.
    ''' </summary>
    Private Sub ScanStartEatransfertemp(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""

        If maxRows >= 0 Then
            If startRow = 0 Then
                Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString66 + "  FROM [eaTransferTemp] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[eaTranferTempID]"
            Else
                Me.scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString66 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[eaTranferTempID] ) AS DK_PAGENUM   FROM [eaTransferTemp] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            Me.scmdbuf = "SELECT " + m_SelectString66 + " FROM [eaTransferTemp] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[eaTranferTempID] "
        End If
        cmeaTransferTempSelect4 = connDefault.GetCommand(Me.scmdbuf, False)
        eaTransferTempSelect4 = cmeaTransferTempSelect4.FetchData
        Me.RcdFound66 = 0
        Me.ScanLoadEatransfertemp()
        Me.LoadDataEatransfertemp(maxRows)
    End Sub

    ''' <summary>
    ''' Advances the shared reader and reloads the cursor row; RcdFound66 drops to 0 when the reader
    ''' is exhausted, which ends the loop in LoadDataEatransfertemp.
    ''' </summary>
    Private Sub ScanNextEatransfertemp()
        cmeaTransferTempSelect4.HasMoreRows = eaTransferTempSelect4.Read
        Me.RcdFound66 = 0
        Me.ScanLoadEatransfertemp()
    End Sub

    ''' <summary>
    ''' Copies six columns by ordinal from the shared reader into the cursor row. The extra
    ''' DK_PAGENUM column of the paged query sits after them and is not read.
    ''' </summary>
    Private Sub ScanLoadEatransfertemp()
        Me.Gx_mode = StatementType.Select
        If cmeaTransferTempSelect4.HasMoreRows Then
            Me.RcdFound66 = 1
            roweaTransferTemp("eaTranferTempID") = dsDefault.Db.GetInt64(eaTransferTempSelect4, 0)
            roweaTransferTemp("eaTranferTempType") = dsDefault.Db.GetInt32(eaTransferTempSelect4, 1)
            roweaTransferTemp("eaTranferTempAssetNo") = dsDefault.Db.GetString(eaTransferTempSelect4, 2)
            roweaTransferTemp("eaTranferTempDate") = dsDefault.Db.GetDateTime(eaTransferTempSelect4, 3)
            roweaTransferTemp("eaTranferTempContactID") = dsDefault.Db.GetInt32(eaTransferTempSelect4, 4)
            roweaTransferTemp("eaTranferTempDueDate") = dsDefault.Db.GetDateTime(eaTransferTempSelect4, 5)
        End If
    End Sub

    Private Sub ScanEndEatransfertemp()
        Me.eaTransferTempSelect4.Close()
    End Sub

    ''' <summary>
    ''' Raises Updating with the current mode before each write. A handler that throws stops the
    ''' write, and Update rolls back.
    ''' </summary>
    Private Sub AfterConfirmEatransfertemp()
        Me.OneaTransferTempUpdating(New eaTransferTempEventArgs(roweaTransferTemp, Me.Gx_mode))
    End Sub

    Private Sub CreateNewRowEatransfertemp()
        roweaTransferTemp = eaTransferTempSet.eaTransferTemp.NeweaTransferTempRow()
    End Sub

    ''' <summary>
    ''' Starts from a new detached row and loads the table inside BeginLoadData/EndLoadData.
    ''' Constraint checks deferred by BeginLoadData run at EndLoadData, and EnforceConstraints is
    ''' restored to its prior value.
    ''' </summary>
    Private Sub LoadChildEatransfertemp(ByVal startRow As Integer, ByVal maxRows As Integer)
        Me.CreateNewRowEatransfertemp()
        Dim oldEnforceConstraints As Boolean
        oldEnforceConstraints = Me.eaTransferTempSet.EnforceConstraints
        Me.eaTransferTempSet.eaTransferTemp.BeginLoadData()
        Me.ScanStartEatransfertemp(startRow, maxRows)
        Me.eaTransferTempSet.eaTransferTemp.EndLoadData()
        Me.eaTransferTempSet.EnforceConstraints = oldEnforceConstraints
    End Sub

    ''' <summary>
    ''' Each pass adds the current row, creates a new detached row and advances the reader. For
    ''' example, with maxRows 2 and five records, the loop stops when fetchedRows reaches 2. With
    ''' maxRows -1, fetchedRows never equals it, so the loop runs until the reader is empty. The
    ''' last detached row created is never added.
    ''' </summary>
    Private Sub LoadDataEatransfertemp(ByVal maxRows As Integer)
        Dim fetchedRows As Integer = 0

        If Me.RcdFound66 <> 0 Then
            Me.ScanLoadEatransfertemp()
            While Me.RcdFound66 <> 0 AndAlso Not (fetchedRows = maxRows)
                fetchedRows = fetchedRows + 1
                Me.LoadRowEatransfertemp()
                Me.CreateNewRowEatransfertemp()
                Me.ScanNextEatransfertemp()
            End While
        End If
        If fetchedRows > 0 Then
            Me.RcdFound66 = 1
        End If
        Me.ScanEndEatransfertemp()
        ' Leaves the cursor pointing at the last row in the table rather than at the unused
        ' detached row.
        If Me.eaTransferTempSet.eaTransferTemp.Count > 0 Then
            Me.roweaTransferTemp = Me.eaTransferTempSet.eaTransferTemp.Item(Me.eaTransferTempSet.eaTransferTemp.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Same load wrapper as LoadChildEatransfertemp but without creating a row, since
    ''' FillByeaTranferTempID already built the keyed row the scan reads.
    ''' </summary>
    Private Sub LoadByeaTranferTempID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim oldEnforceConstraints As Boolean
        oldEnforceConstraints = Me.eaTransferTempSet.EnforceConstraints
        Me.eaTransferTempSet.eaTransferTemp.BeginLoadData()
        Me.ScanByeaTranferTempID(startRow, maxRows)
        Me.eaTransferTempSet.eaTransferTemp.EndLoadData()

        Me.eaTransferTempSet.EnforceConstraints = oldEnforceConstraints
        If Me.eaTransferTempSet.eaTransferTemp.Count > 0 Then
            Me.roweaTransferTemp = Me.eaTransferTempSet.eaTransferTemp.Item(Me.eaTransferTempSet.eaTransferTemp.Count - 1)
        End If
    End Sub

    Private Sub AddRowEatransfertemp()
        eaTransferTempSet.eaTransferTemp.AddeaTransferTempRow(roweaTransferTemp)
    End Sub

    ''' <summary>
    ''' Raised after each insert, update or delete statement, with the written row and the statement
    ''' type.
    ''' </summary>
    Public Event eaTransferTempUpdated As eaTransferTempUpdateEventHandler

    Private Sub OneaTransferTempUpdated(ByVal e As eaTransferTempEventArgs)
        RaiseEvent eaTransferTempUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' Raised before each write statement, with the row and the current Gx_mode.
    ''' </summary>
    Public Event eaTransferTempUpdating As eaTransferTempUpdateEventHandler

    Private Sub OneaTransferTempUpdating(ByVal e As eaTransferTempEventArgs)
        RaiseEvent eaTransferTempUpdating(Me, e)
    End Sub

    ''' <summary>
    ''' Disposes the per-call DataStore that InitializeMembers created.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets per-call fields. The original-value fields get fresh Objects, which equal no database
    ''' value until ReadRowEatransfertemp overwrites them.
    ''' </summary>
    Private Sub Initialize()

        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        Me.RcdFound66 = 0
        Me.scmdbuf = ""
        Me.recordCount = 0
        Me._Gxremove = False
        Me.m__eaTranferTempTypeOriginal = New System.Object()
        Me.m__eaTranferTempAssetNoOriginal = New System.Object()
        Me.m__eaTranferTempDateOriginal = New System.Object()
        Me.m__eaTranferTempContactIDOriginal = New System.Object()
        Me.m__eaTranferTempDueDateOriginal = New System.Object()
        Me.IsModified = 0
        m_WhereString = ""
        If Transaction Is Nothing Then
            Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub

    ''' <summary>
    ''' Event payload carrying the affected row and the kind of statement. The Row setter lets a
    ''' handler replace the row carried by the event.
    ''' </summary>
    Public Class eaTransferTempEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As eaTransferTempDataSet.eaTransferTempRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Private m_statementType As StatementType

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Private m_dataRow As eaTransferTempDataSet.eaTransferTempRow

        Public Property Row() As eaTransferTempDataSet.eaTransferTempRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As eaTransferTempDataSet.eaTransferTempRow)
                m_dataRow = Value
            End Set
        End Property

    End Class '\eaTransferTempEventArgs

    ''' <summary>
    ''' Thrown by Fill(dataSet, ID) when no row has the requested key.
    ''' </summary>
    <Serializable()> Public Class eaTransferTempNotFoundException
        Inherits DataNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ' Required by the ISerializable interface to properly
        ' Deserialize values.
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Thrown by the concurrency check when the re-read reports the row as locked.
    ''' </summary>
    <Serializable()> Public Class eaTransferTempDataLockedException
        Inherits DataLockedException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ' Required by the ISerializable interface to properly
        ' Deserialize values.
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Thrown by the concurrency check when the row is gone or any column differs from its original
    ''' value.
    ''' </summary>
    <Serializable()> Public Class eaTransferTempDataChangedException
        Inherits DataChangedException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ' Required by the ISerializable interface to properly
        ' Deserialize values.
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Signature shared by the Updating and Updated events.
    ''' </summary>
    Public Delegate Sub eaTransferTempUpdateEventHandler(ByVal sender As Object, ByVal e As eaTransferTempEventArgs)

    Private ReadOnly m_SelectString66 As String
    ''' <summary>
    ''' 1 when the last read found a record, 0 otherwise; FillByeaTranferTempID returns its final
    ''' value as a Boolean.
    ''' </summary>
    Private RcdFound66 As Short
    ''' <summary>
    ''' Command and reader used only by GetInternalRecordCount.
    ''' </summary>
    Private cmeaTransferTempSelect1 As Deklarit.Data.ReadWriteCommand
    Private eaTransferTempSelect1 As IDataReader
    ''' <summary>
    ''' Command and reader shared by the scan start, next, load and end steps; they must stay open
    ''' between ScanStart or ScanBy and ScanEnd.
    ''' </summary>
    Private cmeaTransferTempSelect4 As Deklarit.Data.ReadWriteCommand
    Private eaTransferTempSelect4 As IDataReader
    Private IsModified As Short
    Private recordCount As Integer
    ''' <summary>
    ''' Last scan query text that was built.
    ''' </summary>
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' True while the current Update row is a deletion.
    ''' </summary>
    Private _Gxremove As Boolean
    ''' <summary>
    ''' Holds Gx_mode while it is temporarily changed, so it can be restored.
    ''' </summary>
    Private sMode66 As StatementType
    ''' <summary>
    ''' Original column values captured by ReadRowEatransfertemp and compared by the concurrency
    ''' check.
    ''' </summary>
    Private m__eaTranferTempTypeOriginal As Object
    Private m__eaTranferTempAssetNoOriginal As Object
    Private m__eaTranferTempDateOriginal As Object
    Private m__eaTranferTempContactIDOriginal As Object
    Private m__eaTranferTempDueDateOriginal As Object
    ''' <summary>
    ''' Statement kind for the current row; it decides whether the concurrency check runs and is
    ''' passed to the Updating event.
    ''' </summary>
    Private Gx_mode As StatementType
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    ''' <summary>
    ''' Connection obtained from dsDefault for the current call; Update begins, commits or rolls
    ''' back its transaction.
    ''' </summary>
    Private connDefault As ReadWriteConnection

End Class
