Option Strict On
Option Explicit On

Imports Deklarit
Imports Deklarit.Data

Public Class eaMobileCheckInDataAdapter
	Implements System.Data.IDataAdapter, IeaMobileCheckInDataAdapter
#Region " Member Variables "
	''' <summary>
	''' The data set the current call reads into or writes from. Each Fill, FillPage and Update
	''' replaces it with the caller's set, so loaded rows land directly in the caller's table.
	''' </summary>
	Private eaMobileCheckInSet As eaMobileCheckInDataSet
	''' <summary>
	''' Passed to GetReadWriteConnection. When it is Nothing, Initialize fills it from the thread's
	''' named data slot, so work joins a transaction stored there on the same thread.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' The working row. During reads it is a detached new row that ScanLoad fills and
	''' AddRowEamobilecheckin attaches. During Update it is the row being written, or a clone of the
	''' original values for a deleted row.
	''' </summary>
	Private roweaMobileCheckIn As eaMobileCheckInDataSet.eaMobileCheckInRow
	''' <summary>
	''' Created lazily by GetFillParameters. Once it exists, the parameterless Fill reads an ID from
	''' its first element instead of loading every row.
	''' </summary>
	Private fillDataParameters() As System.Data.Common.DbParameter
	''' <summary>
	''' Column list shared by every scan query; its order (ID, asset number, scanned date) matches
	''' ordinals 0, 1 and 2 read by ScanLoadEamobilecheckin.
	''' </summary>
	Private ReadOnly m_SelectString60 As String = "TM1.[MobileCheckInID], TM1.[MobileCheckInAssetNo], TM1.[MobileCheckInScannedDate]"
	Public Delegate Sub eaMobileCheckInUpdateEventHandler(ByVal sender As Object, ByVal e As eaMobileCheckInEventArgs)
	''' <summary>
	''' Raised after each insert, update or delete statement has run but before the commit. A
	''' handler that throws lands in Update's Catch, which rolls back the whole batch.
	''' </summary>
	Public Event eaMobileCheckInUpdated As eaMobileCheckInUpdateEventHandler
	''' <summary>
	''' Raised before a statement runs and after the concurrency check. The args carry the working
	''' row, so a handler can change its column values before they are bound as parameters.
	''' </summary>
	Public Event eaMobileCheckInUpdating As eaMobileCheckInUpdateEventHandler
#End Region
#Region "eaMobileCheckInEventArgs"
	''' <summary>
	''' Replacing Row only changes what later handlers see; the adapter keeps binding parameters
	''' from its own working-row field.
	''' </summary>
	Public Class eaMobileCheckInEventArgs
		Inherits System.EventArgs
		Public Sub New(ByVal row As eaMobileCheckInDataSet.eaMobileCheckInRow, ByVal statementType As System.Data.StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub
		Public ReadOnly Property StatementType() As System.Data.StatementType
			Get
				StatementType = m_statementType
			End Get
		End Property
		Public Property Row() As eaMobileCheckInDataSet.eaMobileCheckInRow
			Get
				Row = m_dataRow
			End Get
			Set(ByVal Value As eaMobileCheckInDataSet.eaMobileCheckInRow)
				m_dataRow = Value
			End Set
		End Property
		Private m_statementType As System.Data.StatementType
		Private m_dataRow As eaMobileCheckInDataSet.eaMobileCheckInRow
	End Class
#End Region
#Region " Private Methods "
	''' <summary>
	''' Builds an empty set, which callers then overwrite with their own, resets state through
	''' Initialize, and creates a new SQL Server DataStore. It must run before any connection is
	''' taken, because Cleanup disposed the previous store.
	''' </summary>
	Private Sub InitializeMembers()
		Me.eaMobileCheckInSet = New eaMobileCheckInDataSet()
		Me.Initialize()
		' Initialize has already run, so Transaction is resolved from the thread slot before any
		' later GetReadWriteConnection call uses it.
		Me.dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub
#End Region
#Region " Transaction "
	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Return Me.daCurrentTransaction
		End Get
		Set(ByVal Value As System.Data.IDbTransaction)
			Me.daCurrentTransaction = Value
		End Set
	End Property
	''' <summary>
	''' Fixed at Passthrough; the setter discards the value, and MissingSchemaAction below follows
	''' the same pattern with Ignore.
	''' </summary>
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
	''' <summary>
	''' A new empty collection is returned on each get, so mappings added to it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection()
		End Get
	End Property
#End Region
#Region "Fill"
#Region "FillSchema"
	''' <summary>
	''' Returns the tables already in the data set without querying the database, and schemaType is
	''' ignored. With one table the upper bound is 0, giving one element. With no tables it is -1,
	''' giving an empty array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim returnTable() As DataTable = New DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(returnTable, 0)
		Return returnTable
	End Function
#End Region
#Region "Fill"
	''' <summary>
	''' These two overloads read MobileCheckInID from the record and convert it with CLng; a DBNull
	''' value makes that conversion throw before any query runs.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileCheckInDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
		Return Fill(dataSet, CLng(dataRecord("MobileCheckInID")))
	End Function
	Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileCheckInDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
		Return Fill(dataSet, CLng(dataRecord("MobileCheckInID")))
	End Function
	''' <summary>
	''' Turns a miss in FillByMobileCheckInID into eaMobileCheckInNotFoundException. The return
	''' value is always 0, not a row count.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileCheckInDataSet, ByVal mobileCheckInID As Long) As Integer Implements IeaMobileCheckInDataAdapter.Fill
		If Not FillByMobileCheckInID(dataSet, mobileCheckInID) Then
			Throw New eaMobileCheckInNotFoundException(String.Format(Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("eaMobileCheckIn")))
		End If
		Return 0
	End Function
	''' <summary>
	''' If GetFillParameters was called, the first parameter's Value must be set to something whose
	''' text parses as a Long, and only that ID is loaded. Otherwise every row is loaded: maxRows -1
	''' selects the unbounded query.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileCheckInDataSet) As Integer Implements IeaMobileCheckInDataAdapter.Fill
		If Not (Me.fillDataParameters Is Nothing) Then
			Me.Fill(dataSet, Long.Parse(Me.fillDataParameters(0).Value.ToString))
		Else
			Try
				Me.InitializeMembers()
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.eaMobileCheckInSet = dataSet
				Me.LoadChildEamobilecheckin(0, -1)
				' Marks loaded rows Unchanged so a later Update does not insert them again.
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
		End If
		Return 0
	End Function
	Public Overridable Overloads Function FillByMobileCheckInID(ByVal dataSet As eaMobileCheckInDataSet, ByVal mobileCheckInID As Long) As Boolean Implements IeaMobileCheckInDataAdapter.FillByMobileCheckInID
		Me.InitializeMembers()
		Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		Me.eaMobileCheckInSet = dataSet
		Me.roweaMobileCheckIn = eaMobileCheckInSet.eaMobileCheckIn.NeweaMobileCheckInRow()
		Me.roweaMobileCheckIn.MobileCheckInID = mobileCheckInID
		Try
			Me.LoadByMobileCheckInID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		' Initialize reset RcdFound60 to 0 for this call, and LoadDataEamobilecheckin sets it to 1
		' when rowCount is above zero.
		If Me.RcdFound60 = 0 Then
			Return False
		Else
			Return True
		End If
	End Function
	''' <summary>
	''' When the argument is not the typed set, rows are loaded into a fresh typed set and merged
	''' into the caller's set, which gains the eaMobileCheckIn table.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IeaMobileCheckInDataAdapter.Fill
		Me.eaMobileCheckInSet = TryCast(dataSet, eaMobileCheckInDataSet)
		If Not (Me.eaMobileCheckInSet Is Nothing) Then
			Return Me.Fill(Me.eaMobileCheckInSet)
		Else
			Me.eaMobileCheckInSet = New eaMobileCheckInDataSet()
			Me.Fill(Me.eaMobileCheckInSet)
			dataSet.Merge(Me.eaMobileCheckInSet)
			Return 0
		End If
	End Function
#End Region
#End Region
	''' <summary>
	''' startRow is a zero-based offset and maxRows the page size. For example, startRow 20 with
	''' maxRows 10 becomes ROW_NUMBER BETWEEN 21 AND 30, and a negative maxRows loads all rows.
	''' </summary>
	Public Overridable Overloads Function FillPage(ByVal dataSet As eaMobileCheckInDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaMobileCheckInDataAdapter.FillPage
		Me.InitializeMembers()
		Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		Me.eaMobileCheckInSet = dataSet
		Try
			Me.LoadChildEamobilecheckin(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function
	Public Overridable Overloads Function GetRecordCount() As Integer Implements IeaMobileCheckInDataAdapter.GetRecordCount
		Try
			Me.InitializeMembers()
			Return Me.GetInternalRecordCount()
		Finally
			Me.Cleanup()
		End Try
	End Function
	Private Overloads Function GetInternalRecordCount() As Integer
		Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		' Column 0 is read straight after FetchData, relying on it to leave the reader on the
		' first record, just as the scan code does.
		Me.cmeaMobileCheckInSelect1 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [eaMobileCheckIn] WITH (NOLOCK) ", False)
		Me.eaMobileCheckInSelect1 = Me.cmeaMobileCheckInSelect1.FetchData
		If Me.eaMobileCheckInSelect1.IsDBNull(0) Then
			Me.recordCount = 0
		Else
			Me.recordCount = Me.eaMobileCheckInSelect1.GetInt32(0)
		End If
		Me.eaMobileCheckInSelect1.Close()
		Return Me.recordCount
	End Function
	''' <summary>
	''' The single Int64 parameter is created once through the SqlClient provider factory, and the
	''' same array is returned afterwards. Setting its Value switches the parameterless Fill to a
	''' single-ID load.
	''' </summary>
	Public Overridable Overloads Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If Me.fillDataParameters Is Nothing Then
			Dim param0 As System.Data.Common.DbParameter = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
			param0.ParameterName = "MobileCheckInID"
			param0.DbType = DbType.Int64
			Me.fillDataParameters = New System.Data.Common.DbParameter() {param0}
		End If
		Return Me.fillDataParameters
	End Function
	''' <summary>
	''' A set of another type makes DirectCast throw InvalidCastException. Nothing passes the cast
	''' and reaches the ArgumentException branch, but only after a store and connection have been
	''' created.
	''' </summary>
	Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IeaMobileCheckInDataAdapter.Update
		InitializeMembers()
		Me.eaMobileCheckInSet = DirectCast(dataSet, eaMobileCheckInDataSet)
		Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		If Not (eaMobileCheckInSet Is Nothing) Then
			Try
				Me.connDefault.BeginTransaction()
				' Unchanged rows are skipped. ReadRowEamobilecheckin sets the mode and _Gxremove:
				' Added rows are inserted, Deleted rows are deleted, and Modified rows are
				' updated. One failure rolls back every row in the batch.
				For Each eaMobileCheckIn_Row As eaMobileCheckInDataSet.eaMobileCheckInRow In Me.eaMobileCheckInSet.eaMobileCheckIn
					Me.roweaMobileCheckIn = eaMobileCheckIn_Row
					If Deklarit.Data.Helpers.IsRowChanged(Me.roweaMobileCheckIn) Then
						Me.ReadRowEamobilecheckin()
						If Me.roweaMobileCheckIn.RowState = DataRowState.Added Then
							Me.InsertEamobilecheckin()
						ElseIf Me._Gxremove Then
							Me.Delete()
						Else
							Me.UpdateEamobilecheckin()
						End If
					End If
				Next
				' Changes are accepted after the commit. After a rollback the data set still
				' holds its pending changes.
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
#Region "Load/Scan"
#Region " Load/Scan Standard EO "
	Private Sub LoadRowEamobilecheckin()
		AddRowEamobilecheckin()
	End Sub
	''' <summary>
	''' Prepares one row for writing. It records the mode from the row state, drops milliseconds
	''' from the scanned date, and captures the values the concurrency check compares against.
	''' </summary>
	Private Sub ReadRowEamobilecheckin()
		Gx_mode = Deklarit.Utils.Mode.FromRowState(roweaMobileCheckIn.RowState)
		If roweaMobileCheckIn.RowState <> DataRowState.Deleted Then
			' Skipped for deleted rows, because ADO.NET throws when the current version of a
			' deleted row is read or set.
			roweaMobileCheckIn("MobileCheckInScannedDate") = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(roweaMobileCheckIn("MobileCheckInScannedDate"))
		End If
		' Added rows have no Original version, and reading it would throw, so their current values
		' stand in as originals.
		If roweaMobileCheckIn.RowState <> DataRowState.Added Then
			Me.m__MobileCheckInAssetNoOriginal = roweaMobileCheckIn("MobileCheckInAssetNo", DataRowVersion.Original)
			Me.m__MobileCheckInScannedDateOriginal = roweaMobileCheckIn("MobileCheckInScannedDate", DataRowVersion.Original)
		Else
			Me.m__MobileCheckInAssetNoOriginal = roweaMobileCheckIn("MobileCheckInAssetNo")
			Me.m__MobileCheckInScannedDateOriginal = roweaMobileCheckIn("MobileCheckInScannedDate")
		End If
		_Gxremove = (roweaMobileCheckIn.RowState = DataRowState.Deleted)
		If Me._Gxremove Then
			' The clone holds the original values, so later code can read the deleted row's ID and
			' fields from the working row.
			roweaMobileCheckIn = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(Me.roweaMobileCheckIn), eaMobileCheckInDataSet.eaMobileCheckInRow)
		End If
	End Sub
	''' <summary>
	''' Loads one row by the working row's ID into that same row, setting RcdFound60 to 1 on a hit
	''' and 0 on a miss.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim _dr60 As System.Data.IDataReader
		Dim cm60 As ReadWriteCommand
		cm60 = Me.connDefault.GetCommand("SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] FROM [eaMobileCheckIn] WITH (NOLOCK) WHERE [MobileCheckInID] = @MobileCheckInID ", False)
		If cm60.IDbCommand.Parameters.Count = 0 Then
			cm60.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileCheckInID", DbType.Int64))
		End If
		cm60.SetParameter(0, Me.roweaMobileCheckIn("MobileCheckInID"))
		_dr60 = cm60.FetchData
		If cm60.HasMoreRows Then
			RcdFound60 = 1
			Me.roweaMobileCheckIn("MobileCheckInID") = Me.dsDefault.Db.GetInt64(_dr60, 0)
			Me.roweaMobileCheckIn("MobileCheckInAssetNo") = Me.dsDefault.Db.GetString(_dr60, 1)
			Me.roweaMobileCheckIn("MobileCheckInScannedDate") = Me.dsDefault.Db.GetDateTime(_dr60, 2)
			Me.sMode60 = Gx_mode
			Gx_mode = System.Data.StatementType.Select
			Gx_mode = Me.sMode60
		Else
			RcdFound60 = 0
		End If
		_dr60.Close()
	End Sub
	''' <summary>
	''' Runs only for updates and deletes. It rereads the stored row with UPDLOCK inside the open
	''' transaction, so the row stays locked until commit or rollback. It throws
	''' eaMobileCheckInDataLockedException when the command reports a lock. It throws
	''' eaMobileCheckInDataChangedException when the row is gone or its asset number or scanned date
	''' differs from the captured originals. For example, a row loaded with asset "A1" that another
	''' writer has since changed to "A2" fails here, and Update rolls back.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyEamobilecheckin()
		If Gx_mode <> StatementType.Insert Then
			Dim _dr60 As System.Data.IDataReader
			Dim cm60 As ReadWriteCommand
			cm60 = Me.connDefault.GetCommand("SELECT [MobileCheckInID], [MobileCheckInAssetNo], [MobileCheckInScannedDate] FROM [eaMobileCheckIn] WITH (UPDLOCK) WHERE [MobileCheckInID] = @MobileCheckInID ", False)
			If cm60.IDbCommand.Parameters.Count = 0 Then
				cm60.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileCheckInID", DbType.Int64))
			End If
			cm60.SetParameter(0, Me.roweaMobileCheckIn("MobileCheckInID"))
			_dr60 = cm60.FetchData
			If cm60.Locked Then
				_dr60.Close()
				Throw New eaMobileCheckInDataLockedException(String.Format(Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("lock"), Me.resourceManagerTables.GetString("eaMobileCheckIn")))
			End If
			If (Not (cm60.HasMoreRows)) OrElse ((Not Deklarit.Utils.StringUtil.ObjectStringEquals(Me.m__MobileCheckInAssetNoOriginal, Me.dsDefault.Db.GetString(_dr60, 1))) OrElse (Not Deklarit.Utils.DateTimeUtil.ObjectDateTimeEquals(Me.m__MobileCheckInScannedDateOriginal, Me.dsDefault.Db.GetDateTime(_dr60, 2)))) Then
				_dr60.Close()
				Throw New eaMobileCheckInDataChangedException(String.Format(Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("waschg"), Me.resourceManagerTables.GetString("eaMobileCheckIn")))
			End If
			_dr60.Close()
		End If
	End Sub
	Private Sub InsertEamobilecheckin()
		' Gx_mode is Insert here, so the concurrency check returns without querying.
		Me.CheckOptimisticConcurrencyEamobilecheckin()
		Me.AfterConfirmEamobilecheckin()
		Dim _dr60 As System.Data.IDataReader
		Dim cm60 As ReadWriteCommand
		cm60 = Me.connDefault.GetCommand("INSERT INTO [eaMobileCheckIn] ([MobileCheckInAssetNo], [MobileCheckInScannedDate]) VALUES (@MobileCheckInAssetNo, @MobileCheckInScannedDate); SELECT SCOPE_IDENTITY()", False)
		' Parameters are added only on the first use of a command, so a command handed back again
		' by GetCommand keeps its parameter list and only its values are reset.
		If cm60.IDbCommand.Parameters.Count = 0 Then
			cm60.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileCheckInAssetNo", DbType.String, 50))
			cm60.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileCheckInScannedDate", DbType.DateTime))
		End If
		cm60.ErrorMask = cm60.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
		cm60.SetParameter(0, Me.roweaMobileCheckIn("MobileCheckInAssetNo"))
		cm60.SetParameterDateTimeObject(1, Me.roweaMobileCheckIn("MobileCheckInScannedDate"))
		_dr60 = cm60.FetchData
		' SCOPE_IDENTITY returns a numeric value, read as Decimal and converted to Int64. The new
		' ID is written back to the caller's row, so the caller sees the server-generated key.
		Me.roweaMobileCheckIn.MobileCheckInID = System.Convert.ToInt64(_dr60.GetDecimal(0))
		_dr60.Close()
		Me.OneaMobileCheckInUpdated(New eaMobileCheckInEventArgs(Me.roweaMobileCheckIn, StatementType.Insert))
		Me.EndLevelEamobilecheckin()
	End Sub
	Private Sub UpdateEamobilecheckin()
		Me.CheckOptimisticConcurrencyEamobilecheckin()
		Me.AfterConfirmEamobilecheckin()
		Dim cm60 As ReadWriteCommand
		' The WHERE clause matches on ID only. The value comparison was already done by the
		' concurrency check, whose UPDLOCK keeps those values from changing until the transaction
		' ends.
		cm60 = Me.connDefault.GetCommand("UPDATE [eaMobileCheckIn] SET [MobileCheckInAssetNo]=@MobileCheckInAssetNo, [MobileCheckInScannedDate]=@MobileCheckInScannedDate  WHERE [MobileCheckInID] = @MobileCheckInID", False)
		If cm60.IDbCommand.Parameters.Count = 0 Then
			cm60.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileCheckInAssetNo", DbType.String, 50))
			cm60.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileCheckInScannedDate", DbType.DateTime))
			cm60.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileCheckInID", DbType.Int64))
		End If
		cm60.SetParameter(0, Me.roweaMobileCheckIn("MobileCheckInAssetNo"))
		cm60.SetParameterDateTimeObject(1, Me.roweaMobileCheckIn("MobileCheckInScannedDate"))
		cm60.SetParameter(2, Me.roweaMobileCheckIn("MobileCheckInID"))
		cm60.ExecuteStmt()
		Me.OneaMobileCheckInUpdated(New eaMobileCheckInEventArgs(Me.roweaMobileCheckIn, StatementType.Update))
		Me.EndLevelEamobilecheckin()
	End Sub
	''' <summary>
	''' The mode is set explicitly because this path is reached from _Gxremove. Delete acts on the
	''' cloned working row. The caller's deleted row leaves its table when Update calls
	''' AcceptChanges after the commit.
	''' </summary>
	Private Sub Delete()
		Gx_mode = System.Data.StatementType.Delete
		Me.CheckOptimisticConcurrencyEamobilecheckin()
		Me.AfterConfirmEamobilecheckin()
		Dim cm60 As ReadWriteCommand
		cm60 = Me.connDefault.GetCommand("DELETE FROM [eaMobileCheckIn]  WHERE [MobileCheckInID] = @MobileCheckInID", False)
		If cm60.IDbCommand.Parameters.Count = 0 Then
			cm60.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileCheckInID", DbType.Int64))
		End If
		cm60.ErrorMask = cm60.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		cm60.SetParameter(0, Me.roweaMobileCheckIn("MobileCheckInID"))
		cm60.ExecuteStmt()
		Me.OneaMobileCheckInUpdated(New eaMobileCheckInEventArgs(Me.roweaMobileCheckIn, StatementType.Delete))
		Me.roweaMobileCheckIn.Delete()
		Me.sMode60 = Gx_mode
		Gx_mode = System.Data.StatementType.Delete
		Me.EndLevelEamobilecheckin()
		Gx_mode = Me.sMode60
	End Sub
	''' <summary>
	''' Clears the modified flag after each row's write.
	''' </summary>
	Private Sub EndLevelEamobilecheckin()
		Me.IsModified = 0
	End Sub
#End Region
#Region " Load/Scan Customized EO "
	''' <summary>
	''' Builds the same three query shapes as ScanStartEamobilecheckin, filtered by the working
	''' row's ID. The ID is bound as a parameter, not concatenated into the SQL.
	''' </summary>
	Private Sub ScanByMobileCheckInID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Me.m_WhereString = " WHERE TM1.[MobileCheckInID] = @MobileCheckInID"
		If maxRows >= 0 Then
			If (startRow = 0) Then
				Me.scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + Me.m_SelectString60 + "  FROM [eaMobileCheckIn] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[MobileCheckInID]"
			Else
				' ROW_NUMBER counts from 1, so the zero-based startRow is shifted by one. For
				' example, startRow 5 with maxRows 5 gives rows 6 to 10.
				Me.scmdbuf = " SELECT * FROM ( SELECT  " + Me.m_SelectString60 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileCheckInID] ) AS DK_PAGENUM" + "  " + " FROM [eaMobileCheckIn] TM1 WITH (NOLOCK) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
			End If
		Else
			Me.scmdbuf = "SELECT " + Me.m_SelectString60 + " FROM [eaMobileCheckIn] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[MobileCheckInID] "
		End If
		Me.cmeaMobileCheckInSelect4 = Me.connDefault.GetCommand(Me.scmdbuf, False)
		If cmeaMobileCheckInSelect4.IDbCommand.Parameters.Count = 0 Then
			Me.cmeaMobileCheckInSelect4.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MobileCheckInID", DbType.Int64))
		End If
		Me.cmeaMobileCheckInSelect4.SetParameter(0, Me.roweaMobileCheckIn("MobileCheckInID"))
		Me.eaMobileCheckInSelect4 = Me.cmeaMobileCheckInSelect4.FetchData
		' Reset before ScanLoad so it is 1 only when the reader has a current record.
		Me.RcdFound60 = 0
		Me.ScanLoadEamobilecheckin()
		Me.LoadDataEamobilecheckin(maxRows)
	End Sub
	''' <summary>
	''' Picks the query shape by paging arguments. maxRows of 0 or more with startRow 0 uses TOP,
	''' for example TOP 10. A non-zero startRow uses a ROW_NUMBER window. A negative maxRows selects
	''' every row ordered by ID.
	''' </summary>
	Private Sub ScanStartEamobilecheckin(ByVal startRow As Integer, ByVal maxRows As Integer)
		Me.m_WhereString = ""
		If maxRows >= 0 Then
			If (startRow = 0) Then
				Me.scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + Me.m_SelectString60 + "  FROM [eaMobileCheckIn] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[MobileCheckInID]"
			Else
				Me.scmdbuf = " SELECT * FROM ( SELECT  " + Me.m_SelectString60 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileCheckInID] ) AS DK_PAGENUM" + "  " + " FROM [eaMobileCheckIn] TM1 WITH (NOLOCK) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
			End If
		Else
			Me.scmdbuf = "SELECT " + Me.m_SelectString60 + " FROM [eaMobileCheckIn] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[MobileCheckInID] "
		End If
		Me.cmeaMobileCheckInSelect4 = Me.connDefault.GetCommand(Me.scmdbuf, False)
		Me.eaMobileCheckInSelect4 = Me.cmeaMobileCheckInSelect4.FetchData
		Me.RcdFound60 = 0
		Me.ScanLoadEamobilecheckin()
		Me.LoadDataEamobilecheckin(maxRows)
	End Sub
	Private Sub ScanNextEamobilecheckin()
		' Stores Read's result so ScanLoadEamobilecheckin can tell whether a record is current.
		Me.cmeaMobileCheckInSelect4.HasMoreRows = Me.eaMobileCheckInSelect4.Read
		Me.RcdFound60 = 0
		Me.ScanLoadEamobilecheckin()
	End Sub
	''' <summary>
	''' Copies ordinals 0 to 2 into the working row. When the reader is exhausted, the row stays
	''' untouched and RcdFound60 stays 0.
	''' </summary>
	Private Sub ScanLoadEamobilecheckin()
		Gx_mode = System.Data.StatementType.Select
		If cmeaMobileCheckInSelect4.HasMoreRows Then
			Me.RcdFound60 = 1
			Me.roweaMobileCheckIn("MobileCheckInID") = Me.dsDefault.Db.GetInt64(Me.eaMobileCheckInSelect4, 0)
			Me.roweaMobileCheckIn("MobileCheckInAssetNo") = Me.dsDefault.Db.GetString(Me.eaMobileCheckInSelect4, 1)
			Me.roweaMobileCheckIn("MobileCheckInScannedDate") = Me.dsDefault.Db.GetDateTime(Me.eaMobileCheckInSelect4, 2)
		End If
	End Sub
	Private Sub ScanEndEamobilecheckin()
		Me.eaMobileCheckInSelect4.Close()
	End Sub

	''' <summary>
	''' Raises Updating with the current mode and working row just before each statement is built.
	''' </summary>
	Private Sub AfterConfirmEamobilecheckin()
		Me.OneaMobileCheckInUpdating(New eaMobileCheckInEventArgs(Me.roweaMobileCheckIn, Gx_mode))
	End Sub
#End Region
#End Region
#Region "Create New Row"
	Private Sub CreateNewRowEamobilecheckin()
		Me.roweaMobileCheckIn = Me.eaMobileCheckInSet.eaMobileCheckIn.NeweaMobileCheckInRow()
	End Sub
#End Region
#Region "Load Child"
	''' <summary>
	''' The working row is created first because ScanLoad writes into it. EnforceConstraints is
	''' saved and written back after EndLoadData, so the set ends with the setting it had.
	''' BeginLoadData suspends notifications and constraint checks while rows are added.
	''' </summary>
	Private Sub LoadChildEamobilecheckin(ByVal startRow As Integer, ByVal maxRows As Integer)
		Me.CreateNewRowEamobilecheckin()
		Dim enforce As Boolean = Me.eaMobileCheckInSet.EnforceConstraints
		Me.eaMobileCheckInSet.eaMobileCheckIn.BeginLoadData()
		Me.ScanStartEamobilecheckin(startRow, maxRows)
		Me.eaMobileCheckInSet.eaMobileCheckIn.EndLoadData()
		Me.eaMobileCheckInSet.EnforceConstraints = enforce
	End Sub
	''' <summary>
	''' Each pass attaches the filled row, makes a fresh detached row and advances the reader. The
	''' loop stops when the reader is exhausted or rowCount reaches maxRows. With maxRows -1 the
	''' count never matches, so three records give rowCount 3. With maxRows 2 it stops after two.
	''' </summary>
	Private Sub LoadDataEamobilecheckin(ByVal maxRows As Integer)
		Dim rowCount As Integer = 0
		If Me.RcdFound60 <> 0 Then
			Me.ScanLoadEamobilecheckin()
			While (Me.RcdFound60 <> 0 AndAlso rowCount <> maxRows)
				rowCount += 1
				Me.LoadRowEamobilecheckin()
				Me.CreateNewRowEamobilecheckin()
				Me.ScanNextEamobilecheckin()
			End While
		End If
		If rowCount > 0 Then
			' Restores the found flag, because the loop ends with RcdFound60 at 0 once the reader
			' runs out. FillByMobileCheckInID tests this flag.
			Me.RcdFound60 = 1
		End If
		Me.ScanEndEamobilecheckin()
		If Me.eaMobileCheckInSet.eaMobileCheckIn.Count > 0 Then
			' Repoints the working row to the table's last row instead of the spare detached row
			' left by the loop.
			Me.roweaMobileCheckIn = DirectCast(Me.eaMobileCheckInSet.eaMobileCheckIn(Me.eaMobileCheckInSet.eaMobileCheckIn.Count - 1), eaMobileCheckInDataSet.eaMobileCheckInRow)
		End If
	End Sub
	''' <summary>
	''' Wraps the scan like LoadChildEamobilecheckin but keeps the existing working row, because the
	''' scan binds that row's ID.
	''' </summary>
	Private Sub LoadByMobileCheckInID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforce As Boolean = Me.eaMobileCheckInSet.EnforceConstraints
		Me.eaMobileCheckInSet.eaMobileCheckIn.BeginLoadData()
		Me.ScanByMobileCheckInID(startRow, maxRows)
		Me.eaMobileCheckInSet.eaMobileCheckIn.EndLoadData()
		Me.eaMobileCheckInSet.EnforceConstraints = enforce
		If Me.eaMobileCheckInSet.eaMobileCheckIn.Count > 0 Then
			Me.roweaMobileCheckIn = DirectCast(Me.eaMobileCheckInSet.eaMobileCheckIn(Me.eaMobileCheckInSet.eaMobileCheckIn.Count - 1), eaMobileCheckInDataSet.eaMobileCheckInRow)
		End If
	End Sub
#End Region
#Region "Add Row"
	Private Sub AddRowEamobilecheckin()
		Me.eaMobileCheckInSet.eaMobileCheckIn.AddeaMobileCheckInRow(Me.roweaMobileCheckIn)
	End Sub
#End Region
#Region "Events"
	Private Sub OneaMobileCheckInUpdated(ByVal e As eaMobileCheckInEventArgs)
		RaiseEvent eaMobileCheckInUpdated(Me, e)
	End Sub
	Private Sub OneaMobileCheckInUpdating(ByVal e As eaMobileCheckInEventArgs)
		RaiseEvent eaMobileCheckInUpdating(Me, e)
	End Sub
#End Region
#Region "Exceptions"
	''' <summary>
	''' Thrown by Fill when no row has the requested ID. The protected constructor supports
	''' serialization, and the two classes below follow the same pattern.
	''' </summary>
	<Serializable()> _
	Public Class eaMobileCheckInNotFoundException
		Inherits Deklarit.DataNotFoundException

		Public Sub New()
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
	''' Thrown by the concurrency check when the row read under UPDLOCK reports a lock.
	''' </summary>
	<Serializable()> _
	Public Class eaMobileCheckInDataLockedException
		Inherits Deklarit.DataLockedException

		Public Sub New()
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
	''' Thrown by the concurrency check when the stored row is gone or no longer matches the
	''' captured original values.
	''' </summary>
	<Serializable()> _
	Public Class eaMobileCheckInDataChangedException
		Inherits Deklarit.DataChangedException

		Public Sub New()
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
#End Region
#Region " Cleanup "
	''' <summary>
	''' Disposes the store built by InitializeMembers. Because every public call builds a new store,
	''' the adapter can be used again after this.
	''' </summary>
	Protected Sub Cleanup()
		Me.dsDefault.Dispose()
	End Sub
#End Region
#Region " MembersDispose "
	Private dsDefault As Deklarit.Data.DataStore
	''' <summary>
	''' Resets per-call fields so values do not carry over between calls. The originals start as
	''' placeholder objects, which ReadRowEamobilecheckin overwrites before any comparison.
	''' </summary>
	Private Sub Initialize()
		Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
		Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
		RcdFound60 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		Me.m__MobileCheckInAssetNoOriginal = New Object
		Me.m__MobileCheckInScannedDateOriginal = New Object
		IsModified = 0
		Me.m_WhereString = ""
		If Transaction Is Nothing Then
			' When the slot is empty, GetData returns Nothing and Transaction stays Nothing.
			Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub
	''' <summary>
	''' The Select1 command and reader serve the record count, and the Select4 pair is shared by the
	''' scan methods from start to end.
	''' </summary>
	Private cmeaMobileCheckInSelect1 As ReadWriteCommand
	Private eaMobileCheckInSelect1 As System.Data.IDataReader
	Private cmeaMobileCheckInSelect4 As ReadWriteCommand
	Private eaMobileCheckInSelect4 As System.Data.IDataReader
#End Region
#Region " GenXpert variables "
	Private connDefault As ReadWriteConnection
	''' <summary>
	''' The statement type of the current row. It is passed to the Updating event and decides
	''' whether the concurrency check queries the database.
	''' </summary>
	Private Gx_mode As StatementType
	Private sMode60 As StatementType
	''' <summary>
	''' 1 when a record is current or at least one row was loaded, otherwise 0.
	''' </summary>
	Private RcdFound60 As Short
	Private scmdbuf As String
	Private recordCount As Integer
	''' <summary>
	''' True while the row being written was deleted in the data set.
	''' </summary>
	Private _Gxremove As Boolean
	''' <summary>
	''' This field and the next hold the originals compared by
	''' CheckOptimisticConcurrencyEamobilecheckin.
	''' </summary>
	Private m__MobileCheckInAssetNoOriginal As Object
	Private m__MobileCheckInScannedDateOriginal As Object
	Private IsModified As Short
	Private m_WhereString As String
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
#End Region

End Class
