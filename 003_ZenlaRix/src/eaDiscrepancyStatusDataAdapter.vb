' Loads and saves DiscrepancyStatus rows (an ID and a description) between SQL Server and the
' typed eaDiscrepancyStatusDataSet, and exposes them through IDataAdapter. Each public operation
' calls InitializeMembers to build a fresh data store and connection, works through shared private
' fields (the target dataset, the current row, the open select reader, Gx_mode and RcdFound42),
' and ends with Cleanup, which disposes the store. Reads run from Fill, FillPage or
' FillByDiscrepancyStatusID through LoadChild or LoadBy into the Scan methods, which build the
' SELECT, copy each reader row into the current row and add it to the table. Update walks the
' changed rows inside one transaction and sends each to insert, update or delete; each of these
' checks for concurrent edits and raises the Updating and Updated events around its SQL.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text
Imports System.Attribute
Imports System.Runtime.CompilerServices
Imports System.Resources
Imports System.Reflection
Imports System.Globalization
Imports System.Threading
Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.Data

Public Class eaDiscrepancyStatusDataAdapter
	Implements System.Data.IDataAdapter
	Implements IeaDiscrepancyStatusDataAdapter

#Region "Class Definitions"

	'-----------------------------------------------------------------------------------
	' Base class for the Dataset/DataAdapter updating events
	'-----------------------------------------------------------------------------------
	Public Class DiscrepancyStatusEventArgs
		Inherits System.EventArgs

		Private m_statementType As StatementType
		Private m_dataRow As eaDiscrepancyStatusDataSet.DiscrepancyStatusRow


		Public Sub New(ByVal row As eaDiscrepancyStatusDataSet.DiscrepancyStatusRow, ByVal statementType As StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub

		Public ReadOnly Property StatementType() As StatementType
			Get
				Return m_statementType
			End Get
		End Property
		''' <summary>
		''' Settable so a handler can swap the row carried by the event arguments. The adapter keeps
		''' its own reference and does not read this property back.
		''' </summary>
		Public Property Row() As eaDiscrepancyStatusDataSet.DiscrepancyStatusRow
			Get
				Return m_dataRow
			End Get
			Set
				m_dataRow = Value
			End Set
		End Property

	End Class

	'-----------------------------------------------------------------------------------
	' class for NotFoundException
	'-----------------------------------------------------------------------------------
	<Serializable()>
			Public Class DiscrepancyStatusNotFoundException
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

		''' <summary>
		''' Serialization constructor, so the exception can be rebuilt after it is serialized, for
		''' example across an application domain boundary.
		''' </summary>
		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class

	'-----------------------------------------------------------------------------------
	' class for DeadLockException
	'-----------------------------------------------------------------------------------
	<Serializable()>
			Public Class DiscrepancyStatusDataLockedException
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

		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class

	'-----------------------------------------------------------------------------------
	' class for DataChangedException
	'-----------------------------------------------------------------------------------
	<Serializable()>
			Public Class DiscrepancyStatusDataChangedException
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

		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class

	''' <summary>
	''' Raised when a delete fails on a foreign key and an eaDiscrepancy row still refers to this
	''' status.
	''' </summary>
	<Serializable()>
			Public Class eaDiscrepancyInvalidDeleteException
		Inherits InvalidDeleteException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class

#End Region

#Region "IDataAdapter Implementation Methods"

	''' <summary>
	''' Target dataset of the running operation. InitializeMembers replaces it with an empty
	''' dataset, so every method assigns the caller's dataset only after calling InitializeMembers.
	''' </summary>
	Private eaDiscrepancyStatusSet As eaDiscrepancyStatusDataSet
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' Row the load, scan and write steps read and fill. It is shared between methods instead of
	''' being passed as an argument.
	''' </summary>
	Private rowDiscrepancyStatus As eaDiscrepancyStatusDataSet.DiscrepancyStatusRow
	''' <summary>
	''' Built lazily by GetFillParameters. Once it exists, Fill(dataSet) loads the single row whose
	''' key is in its Value instead of the whole table.
	''' </summary>
	Private fillDataParameters() As DbParameter

	''' <summary>
	''' When this is Nothing, Initialize fills it from a thread-named data slot, so a transaction
	''' stored there is used for the connection.
	''' </summary>
	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	''' <summary>
	''' The setter discards the value, so the getter always returns Passthrough.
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
	''' Returns a new empty collection on each call, so mappings added to it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New DataTableMappingCollection
		End Get
	End Property

	''' <summary>
	''' Does not contact the database and ignores schemaType. It returns the tables already in the
	''' dataset, and a zero-length array when there are none (Dim retVal(-1)).
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim retVal(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(retVal, 0)
		Return retVal
	End Function

	''' <summary>
	''' Reads the DiscrepancyStatusID column and converts it to Long before delegating. A DBNull or
	''' a value that cannot be converted makes CType throw.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As eaDiscrepancyStatusDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
		Return Fill(dataSet, CType(dataRecord("DiscrepancyStatusID"), Long))
	End Function

	Public Overridable Function Fill(ByVal dataSet As eaDiscrepancyStatusDataSet, ByVal dataRecord As DataRow) As Integer
		Return Fill(dataSet, CType(dataRecord("DiscrepancyStatusID"), Long))
	End Function

	''' <summary>
	''' Turns a missing row into DiscrepancyStatusNotFoundException. The message is formatted from
	''' the "inex" resource and the table's resource name.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As eaDiscrepancyStatusDataSet, ByVal discrepancyStatusID As Long) As Integer Implements IeaDiscrepancyStatusDataAdapter.Fill
		If Not FillByDiscrepancyStatusID(dataSet, discrepancyStatusID) Then
			Throw New DiscrepancyStatusNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("DiscrepancyStatus")))
		End If
		Return 0
	End Function

	Public Overridable Function Fill(ByVal dataSet As eaDiscrepancyStatusDataSet) As Integer Implements IeaDiscrepancyStatusDataAdapter.Fill
		' Once GetFillParameters has created the parameter, its Value is read back as text and
		' parsed. For example, Value 7 becomes "7" and then 7, and the method fills that single
		' row.
		If fillDataParameters IsNot Nothing Then
			Fill(dataSet, Long.Parse(fillDataParameters(0).Value.ToString))
		Else
			Try
				InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				eaDiscrepancyStatusSet = dataSet
				' Start row 0 with maxRows -1 puts no TOP or paging into the SELECT, so the whole
				' table is loaded.
				LoadChildDiscrepancystatus(0, -1)
				' Marks the loaded rows Unchanged so a later Update does not treat them as new
				' inserts.
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
		End If
		Return 0
	End Function

	Public Overridable Function FillByDiscrepancyStatusID(ByVal dataSet As eaDiscrepancyStatusDataSet, ByVal discrepancyStatusID As Long) As Boolean Implements IeaDiscrepancyStatusDataAdapter.FillByDiscrepancyStatusID
		Dim ret As Boolean
		InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		eaDiscrepancyStatusSet = dataSet
		' Creates a detached row only to carry the key. ScanByDiscrepancyStatusID reads the SQL
		' parameter from it.
		rowDiscrepancyStatus = eaDiscrepancyStatusSet.DiscrepancyStatus.NewDiscrepancyStatusRow()
		rowDiscrepancyStatus.DiscrepancyStatusID = discrepancyStatusID
		Try
			' A maxRows of -1 loads every row matching the key. Since the key is the primary key,
			' that is at most one row.
			LoadByDiscrepancyStatusID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		' RcdFound42 is 1 when at least one row was loaded and 0 otherwise, because LoadData sets
		' it from the processed count.
		If RcdFound42 = 0 Then
			ret = False
		Else
			ret = True
		End If

		Return ret

	End Function

	''' <summary>
	''' An untyped DataSet is filled through a temporary typed dataset whose tables are then merged
	''' into the caller's dataset.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IeaDiscrepancyStatusDataAdapter.Fill
		eaDiscrepancyStatusSet = TryCast(dataSet, eaDiscrepancyStatusDataSet)
		If eaDiscrepancyStatusSet IsNot Nothing Then
			Return Fill(eaDiscrepancyStatusSet)
		Else
			eaDiscrepancyStatusSet = New eaDiscrepancyStatusDataSet
			Fill(eaDiscrepancyStatusSet)
			dataSet.Merge(eaDiscrepancyStatusSet)
			Return 0
		End If
	End Function
#End Region

#Region "Fill Multiple Records Method"

	''' <summary>
	''' Passes startRow and maxRows to the paging SQL. With startRow 20 and maxRows 10, rows
	''' numbered 21 to 30 by DiscrepancyStatusID are loaded. With maxRows 0 and startRow 0, TOP 0
	''' returns nothing.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As eaDiscrepancyStatusDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaDiscrepancyStatusDataAdapter.FillPage
		InitializeMembers()

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		eaDiscrepancyStatusSet = dataSet
		Try
			LoadChildDiscrepancystatus(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0

	End Function

	Public Overridable Function GetRecordCount() As Integer Implements IeaDiscrepancyStatusDataAdapter.GetRecordCount
		Try
			InitializeMembers()
			' Cleanup in the Finally block still runs after the Return value has been computed, so
			' the data store is disposed even when the count query throws.
			Return GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' NOLOCK reads without waiting for locks, so the count can include rows from transactions
		' that have not committed yet.
		cmDiscrepancyStatusSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [DiscrepancyStatus] WITH (NOLOCK) ", False)
		DiscrepancyStatusSelect1 = cmDiscrepancyStatusSelect1.FetchData()
		' A NULL first column is counted as 0 rather than read with GetInt32.
		If DiscrepancyStatusSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = DiscrepancyStatusSelect1.GetInt32(0)
		End If
		DiscrepancyStatusSelect1.Close()
		Return recordCount
	End Function
#End Region

#Region "GetFillParameters"

	Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			' Parameters come from the registered SqlClient provider factory. The single parameter
			' matches the key that Fill(dataSet) parses.
			Dim parameter1 As DbParameter = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
			parameter1.ParameterName = "DiscrepancyStatusID"
			parameter1.DbType = DbType.Int64
			ReDim fillDataParameters(0)
			fillDataParameters(0) = parameter1

		End If
		Return fillDataParameters
	End Function

#End Region

#Region "Update Method"

	''' <summary>
	''' CType fails for a dataset of another type. The Nothing check then only covers a Nothing
	''' argument, which is answered with the "nulldset" message.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IeaDiscrepancyStatusDataAdapter.Update
		InitializeMembers()
		' Assigned after InitializeMembers, which would otherwise replace the caller's dataset
		' with an empty one.
		eaDiscrepancyStatusSet = CType(dataSet, eaDiscrepancyStatusDataSet)
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If eaDiscrepancyStatusSet IsNot Nothing Then
			Try
				' All row writes share one transaction, so one failure rolls back every row
				' already written in this call.
				connDefault.BeginTransaction()
				Dim discrepancyStatus As eaDiscrepancyStatusDataSet.DiscrepancyStatusRow
				For Each discrepancyStatus In eaDiscrepancyStatusSet.DiscrepancyStatus
					rowDiscrepancyStatus = discrepancyStatus
					If Helpers.IsRowChanged(rowDiscrepancyStatus) Then
						' Must run before the state tests below. It sets Gx_mode, captures the
						' original description and _Gxremove, and replaces deleted rows with a
						' readable copy.
						ReadRowDiscrepancystatus()
						' Rows in Added state are inserted. Other changed rows are deleted when
						' ReadRow marked them removed, and updated otherwise.
						If rowDiscrepancyStatus.RowState = DataRowState.Added Then
							InsertDiscrepancystatus()
						Else
							If _Gxremove Then
								Delete()
							Else
								UpdateDiscrepancystatus()
							End If
						End If
					End If
				Next
				connDefault.Commit()
				' Accepted only after the commit. On failure the dataset keeps its pending
				' changes, so the same dataset can be sent again.
				dataSet.AcceptChanges()
			Catch e AS Exception
				connDefault.Rollback()
				Throw e
			Finally
				Cleanup()
			End Try
		Else
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function
#End Region

#Region "Row Handling Methods"

	Private Sub LoadRowDiscrepancystatus()
		AddRowDiscrepancystatus()
	End Sub

	Private Sub ReadRowDiscrepancystatus()
		' Gx_mode later decides whether the concurrency check runs and is passed to the Updating
		' event.
		Gx_mode = Deklarit.Utils.Mode.FromRowState(rowDiscrepancyStatus.RowState)
		If rowDiscrepancyStatus.RowState <> DataRowState.Added Then
			' The Original version is the description as it was when loaded.
			' CheckOptimisticConcurrency compares it with the stored value to find edits made by
			' others.
			m__DiscrepancyStatusDescriptionOriginal = rowDiscrepancyStatus("DiscrepancyStatusDescription", DataRowVersion.Original)
		Else
			m__DiscrepancyStatusDescriptionOriginal = rowDiscrepancyStatus("DiscrepancyStatusDescription")
		End If
		_Gxremove = (rowDiscrepancyStatus.RowState = DataRowState.Deleted)
		If _Gxremove Then
			' A deleted row's current values cannot be read in ADO.NET, so the row is replaced by
			' a copy built from its original values before the key is used in SQL.
			rowDiscrepancyStatus = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowDiscrepancyStatus), eaDiscrepancyStatusDataSet.DiscrepancyStatusRow)
		End If

	End Sub

	''' <summary>
	''' Fills the current row from the record matching its key and sets RcdFound42 to 1 on a hit or
	''' 0 on a miss.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim cmDiscrepancyStatusSelectByPrimaryKey As ReadWriteCommand
		Dim DiscrepancyStatusSelectByPrimaryKey As IDataReader
		cmDiscrepancyStatusSelectByPrimaryKey = connDefault.GetCommand("SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WITH (NOLOCK) WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID ", False)
		' The parameter is added only when the command has none, so a command that already carries
		' it does not get a duplicate.
		If cmDiscrepancyStatusSelectByPrimaryKey.IDbCommand.Parameters.Count = 0 Then
			cmDiscrepancyStatusSelectByPrimaryKey.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DiscrepancyStatusID", DbType.Int64))
		End If
		cmDiscrepancyStatusSelectByPrimaryKey.SetParameter(0, rowDiscrepancyStatus("DiscrepancyStatusID"))
		DiscrepancyStatusSelectByPrimaryKey = cmDiscrepancyStatusSelectByPrimaryKey.FetchData()
		If cmDiscrepancyStatusSelectByPrimaryKey.HasMoreRows Then
			RcdFound42 = 1
			rowDiscrepancyStatus("DiscrepancyStatusID") = dsDefault.Db.GetInt64(DiscrepancyStatusSelectByPrimaryKey, 0)
			rowDiscrepancyStatus("DiscrepancyStatusDescription") = dsDefault.Db.GetString(DiscrepancyStatusSelectByPrimaryKey, 1)
			sMode42 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode42
		Else
			RcdFound42 = 0
		End If
		DiscrepancyStatusSelectByPrimaryKey.Close()
	End Sub

	''' <summary>
	''' Skipped for inserts. For updates and deletes it reads the stored row with UPDLOCK, so the
	''' row stays locked for the rest of the transaction while it is written.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyDiscrepancystatus()
		If Gx_mode <> StatementType.Insert Then
			Dim cmDiscrepancyStatusLockByPrimaryKey As ReadWriteCommand
			Dim DiscrepancyStatusLockByPrimaryKey As IDataReader
			cmDiscrepancyStatusLockByPrimaryKey = connDefault.GetCommand("SELECT [DiscrepancyStatusID], [DiscrepancyStatusDescription] FROM [DiscrepancyStatus] WITH (UPDLOCK) WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID ", False)
			If cmDiscrepancyStatusLockByPrimaryKey.IDbCommand.Parameters.Count = 0 Then
				cmDiscrepancyStatusLockByPrimaryKey.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DiscrepancyStatusID", DbType.Int64))
			End If
			cmDiscrepancyStatusLockByPrimaryKey.SetParameter(0, rowDiscrepancyStatus("DiscrepancyStatusID"))
			DiscrepancyStatusLockByPrimaryKey = cmDiscrepancyStatusLockByPrimaryKey.FetchData()
			If cmDiscrepancyStatusLockByPrimaryKey.Locked Then
				DiscrepancyStatusLockByPrimaryKey.Close()
				Throw New DiscrepancyStatusDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("DiscrepancyStatus")))
			Else
				' Throws when the row no longer exists or its stored description differs from the
				' original. For example, an original "Open" against a stored "Closed" raises
				' DiscrepancyStatusDataChangedException.
				If Not (cmDiscrepancyStatusLockByPrimaryKey.HasMoreRows AndAlso StringUtil.ObjectStringEquals(m__DiscrepancyStatusDescriptionOriginal, dsDefault.Db.GetString(DiscrepancyStatusLockByPrimaryKey, 1))) Then
					DiscrepancyStatusLockByPrimaryKey.Close()
					Throw New DiscrepancyStatusDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("DiscrepancyStatus")))
				End If
			End If
			DiscrepancyStatusLockByPrimaryKey.Close()
		End If
	End Sub

#End Region

#Region "Delegate Creation Methods"

	''' <summary>
	''' Writes only the description. The key is generated by the database and read back in the same
	''' batch.
	''' </summary>
	Private Sub InsertDiscrepancystatus()
		Dim cmDiscrepancyStatusInsert As ReadWriteCommand
		Dim idrow As IDataReader
		CheckOptimisticConcurrencyDiscrepancystatus()
		' The Updating event is raised before the parameters are read from the row, so handler
		' changes to the row's values are what gets written.
		AfterConfirmDiscrepancystatus()
		cmDiscrepancyStatusInsert = connDefault.GetCommand("INSERT INTO [DiscrepancyStatus] ([DiscrepancyStatusDescription]) VALUES (@DiscrepancyStatusDescription); SELECT SCOPE_IDENTITY()", False)
		If cmDiscrepancyStatusInsert.IDbCommand.Parameters.Count = 0 Then
			cmDiscrepancyStatusInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DiscrepancyStatusDescription", DbType.String, 50))

		End If
		cmDiscrepancyStatusInsert.ErrorMask = cmDiscrepancyStatusInsert.ErrorMask Or ErrorMask.FetchIdentity
		cmDiscrepancyStatusInsert.SetParameter(0, rowDiscrepancyStatus("DiscrepancyStatusDescription"))
		idrow = cmDiscrepancyStatusInsert.FetchData()
		' SCOPE_IDENTITY returns a decimal. The value is converted to Long and stored in the row,
		' so the dataset receives the generated key; 42.0 becomes 42.
		rowDiscrepancyStatus.DiscrepancyStatusID = System.Convert.ToInt64(idrow.GetDecimal(0))
		idrow.Close()

		OnDiscrepancyStatusUpdated(New DiscrepancyStatusEventArgs(rowDiscrepancyStatus, StatementType.Insert))

		EndLevelDiscrepancystatus()
	End Sub

	Private Sub UpdateDiscrepancystatus()
		Dim cmDiscrepancyStatusUpdate As ReadWriteCommand
		CheckOptimisticConcurrencyDiscrepancystatus()
		AfterConfirmDiscrepancystatus()
		' Changes only the description, matching the row by its key. The concurrency check has
		' already locked and compared the row.
		cmDiscrepancyStatusUpdate = connDefault.GetCommand("UPDATE [DiscrepancyStatus] SET [DiscrepancyStatusDescription]=@DiscrepancyStatusDescription  WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID", False)
		If cmDiscrepancyStatusUpdate.IDbCommand.Parameters.Count = 0 Then
			cmDiscrepancyStatusUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DiscrepancyStatusDescription", DbType.String, 50))
			cmDiscrepancyStatusUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DiscrepancyStatusID", DbType.Int64))

		End If
		cmDiscrepancyStatusUpdate.SetParameter(0, rowDiscrepancyStatus("DiscrepancyStatusDescription"))
		cmDiscrepancyStatusUpdate.SetParameter(1, rowDiscrepancyStatus("DiscrepancyStatusID"))
		cmDiscrepancyStatusUpdate.ExecuteStmt()
		OnDiscrepancyStatusUpdated(New DiscrepancyStatusEventArgs(rowDiscrepancyStatus, StatementType.Update))

		EndLevelDiscrepancystatus()
	End Sub

	Private Sub Delete()
		' Set before the concurrency check so the check runs, and so the Updating event reports a
		' delete.
		Gx_mode = StatementType.Delete
		Dim cmDiscrepancyStatusDelete As ReadWriteCommand
		CheckOptimisticConcurrencyDiscrepancystatus()
		AfterConfirmDiscrepancystatus()
		cmDiscrepancyStatusDelete = connDefault.GetCommand("DELETE FROM [DiscrepancyStatus]  WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID", False)
		If cmDiscrepancyStatusDelete.IDbCommand.Parameters.Count = 0 Then
			cmDiscrepancyStatusDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DiscrepancyStatusID", DbType.Int64))
		End If
		' With ForeignKey in the mask, a foreign-key failure is reported through ForeignKeyError,
		' which is checked after execution.
		cmDiscrepancyStatusDelete.ErrorMask = cmDiscrepancyStatusDelete.ErrorMask Or ErrorMask.ForeignKey
		cmDiscrepancyStatusDelete.SetParameter(0, rowDiscrepancyStatus("DiscrepancyStatusID"))
		cmDiscrepancyStatusDelete.ExecuteStmt()
		' Throws only when a referencing eaDiscrepancy row is found. Otherwise the method goes on
		' to raise Updated and mark the row deleted.
		If cmDiscrepancyStatusDelete.ForeignKeyError Then
			CheckDeleteErrorsDiscrepancystatus()
		End If
		OnDiscrepancyStatusUpdated(New DiscrepancyStatusEventArgs(rowDiscrepancyStatus, StatementType.Delete))
		' Acts on the copy from ReadRowDiscrepancystatus, not on the row held in the caller's
		' dataset.
		rowDiscrepancyStatus.Delete()

		sMode42 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelDiscrepancystatus()
		Gx_mode = sMode42
	End Sub

#Region "Post initial SELECT Statements"

	''' <summary>
	''' Checks whether any eaDiscrepancy row still uses this status and throws
	''' eaDiscrepancyInvalidDeleteException when one does.
	''' </summary>
	Private Sub CheckDeleteErrorsDiscrepancystatus()
		Dim cmDiscrepancystatus1 As ReadWriteCommand
		Dim Discrepancystatus1 As IDataReader
		cmDiscrepancystatus1 = connDefault.GetCommand("SELECT TOP 1 [DiscrepancyID] FROM [eaDiscrepancy] WITH (NOLOCK) WHERE [DiscrepancyStatusID] = @DiscrepancyStatusID ", False)
		If cmDiscrepancystatus1.IDbCommand.Parameters.Count = 0 Then
			cmDiscrepancystatus1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DiscrepancyStatusID", DbType.Int64))
		End If
		cmDiscrepancystatus1.SetParameter(0, rowDiscrepancyStatus("DiscrepancyStatusID"))
		Discrepancystatus1 = cmDiscrepancystatus1.FetchData()
		If cmDiscrepancystatus1.HasMoreRows Then
			Discrepancystatus1.Close()
			Throw New eaDiscrepancyInvalidDeleteException(String.Format(resourceManager.GetString("del"), "eaDiscrepancy"))
		End If
		Discrepancystatus1.Close()
	End Sub

#End Region

#End Region

#Region "End Level Method"

	''' <summary>
	''' Resets IsModified after each row has been written.
	''' </summary>
	Private Sub EndLevelDiscrepancystatus()
		IsModified = 0
	End Sub

#End Region

#Region "Scan Methods"

	''' <summary>
	''' Builds the same three query shapes as ScanStartDiscrepancystatus, with an extra WHERE on the
	''' key taken from the current row.
	''' </summary>
	Private Sub ScanByDiscrepancyStatusID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[DiscrepancyStatusID] = @DiscrepancyStatusID"
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString42 & " " & " FROM [DiscrepancyStatus] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[DiscrepancyStatusID]"
			Else
				' ROW_NUMBER starts at 1, so skipping startRow rows means selecting numbers
				' startRow+1 through startRow+maxRows. Only integers are concatenated into this
				' text.
				scmdbuf = " SELECT * FROM ( SELECT " & " " & m_SelectString42 & ", " & "ROW_NUMBER() OVER " & " ( " & " ORDER BY TM1.[DiscrepancyStatusID] ) AS DK_PAGENUM" & "   FROM [DiscrepancyStatus] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

			End If
		Else
			scmdbuf = "SELECT " & m_SelectString42 & " FROM [DiscrepancyStatus] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[DiscrepancyStatusID] "
		End If
		cmDiscrepancyStatusSelect4 = connDefault.GetCommand(scmdbuf, False)
		If cmDiscrepancyStatusSelect4.IDbCommand.Parameters.Count = 0 Then
			cmDiscrepancyStatusSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DiscrepancyStatusID", DbType.Int64))

		End If
		cmDiscrepancyStatusSelect4.SetParameter(0, rowDiscrepancyStatus("DiscrepancyStatusID"))
		DiscrepancyStatusSelect4 = cmDiscrepancyStatusSelect4.FetchData()
		' Cleared before ScanLoad so RcdFound42 reflects only whether this reader has a first row.
		RcdFound42 = 0
		ScanLoadDiscrepancystatus()
		LoadDataDiscrepancystatus(maxRows)
	End Sub

	''' <summary>
	''' A negative maxRows selects all rows. maxRows &gt;= 0 with startRow 0 uses TOP, and any other
	''' startRow uses the ROW_NUMBER window; results are ordered by DiscrepancyStatusID.
	''' </summary>
	Private Sub ScanStartDiscrepancystatus(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = ""
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString42 & " " & " FROM [DiscrepancyStatus] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[DiscrepancyStatusID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT " & " " & m_SelectString42 & ", " & "ROW_NUMBER() OVER " & " ( " & " ORDER BY TM1.[DiscrepancyStatusID] ) AS DK_PAGENUM" & "   FROM [DiscrepancyStatus] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()

			End If
		Else
			scmdbuf = "SELECT " & m_SelectString42 & " FROM [DiscrepancyStatus] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[DiscrepancyStatusID] "
		End If
		cmDiscrepancyStatusSelect4 = connDefault.GetCommand(scmdbuf, False)
		' The reader stays open across ScanNext calls and is closed only by ScanEnd, called from
		' LoadData.
		DiscrepancyStatusSelect4 = cmDiscrepancyStatusSelect4.FetchData()
		RcdFound42 = 0
		ScanLoadDiscrepancystatus()
		LoadDataDiscrepancystatus(maxRows)
	End Sub

	Private Sub ScanNextDiscrepancystatus()
		' FetchData leaves the reader on its first row, because ScanLoad reads columns right after
		' it. Read is therefore called only to move to the second and later rows.
		cmDiscrepancyStatusSelect4.HasMoreRows = DiscrepancyStatusSelect4.Read()
		RcdFound42 = 0
		ScanLoadDiscrepancystatus()
	End Sub

	''' <summary>
	''' Copies columns 0 and 1 into the current row. Their order follows m_SelectString42. When no
	''' row remains, the current row is left unchanged and RcdFound42 stays 0.
	''' </summary>
	Private Sub ScanLoadDiscrepancystatus()
		Gx_mode = StatementType.Select
		If cmDiscrepancyStatusSelect4.HasMoreRows Then
			RcdFound42 = 1
			rowDiscrepancyStatus("DiscrepancyStatusID") = dsDefault.Db.GetInt64(DiscrepancyStatusSelect4, 0)
			rowDiscrepancyStatus("DiscrepancyStatusDescription") = dsDefault.Db.GetString(DiscrepancyStatusSelect4, 1)
		End If
	End Sub

	Private Sub ScanEndDiscrepancystatus()
		DiscrepancyStatusSelect4.Close()
	End Sub

#End Region

#Region "After Confirm Method"

	Private Sub AfterConfirmDiscrepancystatus()
		OnDiscrepancyStatusUpdating(New DiscrepancyStatusEventArgs(rowDiscrepancyStatus, Gx_mode))
	End Sub

#End Region

#Region "Create Row Method"

	Private Sub CreateNewRowDiscrepancystatus()
		rowDiscrepancyStatus = eaDiscrepancyStatusSet.DiscrepancyStatus.NewDiscrepancyStatusRow()
	End Sub

#End Region

#Region "LoadChildMethods"

	''' <summary>
	''' Saves EnforceConstraints and restores it after EndLoadData, so the bulk load does not leave
	''' the caller's setting changed.
	''' </summary>
	Private Sub LoadChildDiscrepancystatus(ByVal startRow As Int32, ByVal maxRows As Int32)
		CreateNewRowDiscrepancystatus()
		Dim enforceConstraintsDefaultValueDiscrepancystatus As Boolean = eaDiscrepancyStatusSet.EnforceConstraints
		' BeginLoadData suspends notifications, index upkeep and constraints while rows are added.
		' EndLoadData checks constraints again and can throw.
		eaDiscrepancyStatusSet.DiscrepancyStatus.BeginLoadData()
		ScanStartDiscrepancystatus(startRow, maxRows)
		eaDiscrepancyStatusSet.DiscrepancyStatus.EndLoadData()
		eaDiscrepancyStatusSet.EnforceConstraints = enforceConstraintsDefaultValueDiscrepancystatus

	End Sub

	''' <summary>
	''' The loop stops when the reader is exhausted or when the count equals maxRows. A maxRows of
	''' -1 never equals the count, so every row is read. Each pass adds the filled row, then
	''' prepares a fresh row for the next read.
	''' </summary>
	Private Sub LoadDataDiscrepancystatus(ByVal maxRows As Integer)
		Dim processedRecordsDefaultValueDiscrepancystatus As Integer = 0
		If Not (RcdFound42 = 0) Then
			' Refills the current row from the reader position the scan already reached. This adds
			' no new row.
			ScanLoadDiscrepancystatus()
			Do While (RcdFound42 <> 0 AndAlso processedRecordsDefaultValueDiscrepancystatus <> maxRows)
				processedRecordsDefaultValueDiscrepancystatus += 1
				LoadRowDiscrepancystatus()
				' The last row created in the loop is never added, so the table gets exactly the
				' rows that were processed.
				CreateNewRowDiscrepancystatus()
				ScanNextDiscrepancystatus()
			Loop
		End If
		If processedRecordsDefaultValueDiscrepancystatus > 0 Then
			RcdFound42 = 1
		End If
		ScanEndDiscrepancystatus()
		' Points the current row at the last row added. When nothing was loaded, it stays on the
		' row that was never added.
		If eaDiscrepancyStatusSet.DiscrepancyStatus.Count > 0 Then
			rowDiscrepancyStatus = eaDiscrepancyStatusSet.DiscrepancyStatus(eaDiscrepancyStatusSet.DiscrepancyStatus.Count - 1)
		End If

	End Sub

	Private Sub LoadByDiscrepancyStatusID(ByVal startRow As Int32, ByVal maxRows As Int32)
		Dim enforceConstraintsDefaultValueDiscrepancystatus As Boolean = eaDiscrepancyStatusSet.EnforceConstraints
		eaDiscrepancyStatusSet.DiscrepancyStatus.BeginLoadData()
		ScanByDiscrepancyStatusID(startRow, maxRows)
		eaDiscrepancyStatusSet.DiscrepancyStatus.EndLoadData()
		eaDiscrepancyStatusSet.EnforceConstraints = enforceConstraintsDefaultValueDiscrepancystatus
		If eaDiscrepancyStatusSet.DiscrepancyStatus.Count > 0 Then
			rowDiscrepancyStatus = eaDiscrepancyStatusSet.DiscrepancyStatus(eaDiscrepancyStatusSet.DiscrepancyStatus.Count - 1)
		End If
	End Sub

#End Region

#Region "Add Row Method"

	Private Sub AddRowDiscrepancystatus()
		eaDiscrepancyStatusSet.DiscrepancyStatus.AddDiscrepancyStatusRow(rowDiscrepancyStatus)
	End Sub

#End Region

#Region "Updated AND Updating Event Delegates"
	Public Delegate Sub DiscrepancyStatusUpdateEventHandler(ByVal sender As Object, ByVal e As DiscrepancyStatusEventArgs)

	Public Event DiscrepancyStatusUpdated As DiscrepancyStatusUpdateEventHandler
	''' <summary>
	''' Checks the backing delegate so the event is raised only when at least one handler is
	''' attached.
	''' </summary>
	Private Sub OnDiscrepancyStatusUpdated(ByVal e As DiscrepancyStatusEventArgs)
		If DiscrepancyStatusUpdatedEvent IsNot Nothing Then
			RaiseEvent DiscrepancyStatusUpdated(Me, e)
		End If
	End Sub
	Public Event DiscrepancyStatusUpdating As DiscrepancyStatusUpdateEventHandler
	Private Sub OnDiscrepancyStatusUpdating(ByVal e As DiscrepancyStatusEventArgs)
		If DiscrepancyStatusUpdatingEvent IsNot Nothing Then
			RaiseEvent DiscrepancyStatusUpdating(Me, e)
		End If
	End Sub

#End Region

#Region "Initialize Members And Cleanup"

	''' <summary>
	''' resourceManager supplies message formats such as "inex", "lock", "waschg" and "del".
	''' resourceManagerTables supplies the "Tables" resource whose "DiscrepancyStatus" entry is
	''' inserted into those messages.
	''' </summary>
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	Private connDefault As ReadWriteConnection
	Private dsDefault As DataStore
	Private cmDiscrepancyStatusSelect1 As ReadWriteCommand
	Private DiscrepancyStatusSelect1 As IDataReader
	''' <summary>
	''' Command and reader shared by ScanStart or ScanByDiscrepancyStatusID, ScanNext, ScanLoad and
	''' ScanEnd during one read.
	''' </summary>
	Private cmDiscrepancyStatusSelect4 As ReadWriteCommand
	Private DiscrepancyStatusSelect4 As IDataReader
	Private Gx_mode As StatementType
	Private sMode42 As StatementType
	''' <summary>
	''' Column order here sets the ordinals 0 (ID) and 1 (description) that ScanLoad reads.
	''' </summary>
	Private ReadOnly m_SelectString42 As String = "TM1.[DiscrepancyStatusID], TM1.[DiscrepancyStatusDescription]"

	''' <summary>
	''' 1 when the last lookup or scan found a row, 0 otherwise.
	''' </summary>
	Private RcdFound42 As Int16
	Private IsModified As Int16
	Private recordCount As Int32
	Private scmdbuf As String
	Private m_WhereString As String
	Private _Gxremove As Boolean
	Private m__DiscrepancyStatusDescriptionOriginal As Object

	''' <summary>
	''' Gives each public operation a new empty dataset, cleared state and a fresh data store on the
	''' configured connection string. Cleanup must dispose that store afterwards.
	''' </summary>
	Private Sub InitializeMembers()
		eaDiscrepancyStatusSet = New eaDiscrepancyStatusDataSet
		Initialize()
		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
		RcdFound42 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		m__DiscrepancyStatusDescriptionOriginal = New Object
		IsModified = 0
		m_WhereString = ""
		' A transaction set explicitly through the property takes precedence. The thread slot is
		' read only when none was set.
		If Transaction Is Nothing Then
			Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

#End Region

End Class
