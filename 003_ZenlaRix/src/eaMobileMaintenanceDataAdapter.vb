' Moves maintenance records between the eaMobileMaintenance SQL Server table and a typed DataSet,
' and serves as that table's IDataAdapter. The fill, count and update entry points each reach
' InitializeMembers, which builds a fresh DataStore and resets the shared instance fields. They
' then get a connection through the current transaction and end in Cleanup, which disposes that
' DataStore. Fills go through a Load method whose Scan method builds a SELECT, copies each reader
' row into a pending row and adds it to the table, within startRow and maxRows paging limits.
' Update walks the changed rows inside one database transaction and checks the stored values
' against the loaded originals for optimistic concurrency. It raises Updating and Updated around
' each INSERT, UPDATE or DELETE and commits or rolls back the whole batch.
Imports Deklarit.Data
Imports Deklarit.Security.Crypto
Imports Deklarit.Utils
Imports System.Data.SqlClient
Imports System.Resources
Imports System.Globalization
Imports System.Runtime.Serialization
Imports System.Threading

''' <summary>
''' The connection, current row, mode, found flag, commands and readers are instance fields that
''' each entry point overwrites, so one instance should carry one operation at a time. The
''' Transaction property and the fill parameter array are kept across calls, while InitializeMembers
''' resets the rest.
''' </summary>
Public Class eaMobileMaintenanceDataAdapter
	Implements IDataAdapter
	Implements IeaMobileMaintenanceDataAdapter

	''' <summary>
	''' This is the strongly-typed DataSet that contains the data you are
	''' manipulating.
	''' </summary>
	Private eaMobileMaintenanceSet as eaMobileMaintenanceDataSet

	''' <summary>
	''' Passed to GetReadWriteConnection on every call. When it is still Nothing at initialization,
	''' it is taken from the thread's named data slot, so a transaction stored on the thread is
	''' picked up.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction

	''' <summary>
	''' This is the strongly-typed DataRow that will hold a single row
	''' of data manipulated through this object.
	''' </summary>
	Private roweaMobileMaintenance as eaMobileMaintenanceDataSet.eaMobileMaintenanceRow

	''' <summary>
	''' Created lazily by GetFillParameters. Once it exists, the parameterless typed Fill loads a
	''' single row by the key in its first entry instead of loading the whole table.
	''' </summary>
	Private fillDataParameters As Common.DbParameter()

	#Region " Dataset Level SELECT Statement "

	''' <summary>
	''' The column order here fixes the reader ordinals 0 to 5 used in ScanLoadEamobilemaintenance,
	''' so adding or reordering columns means changing both places together. Every Scan method
	''' reuses this list, including inside the ROW_NUMBER paging subquery.
	''' </summary>
	Private ReadOnly m_SelectString64 As String = "TM1.[MobileMaintenanceID], TM1.[MobileMaintenanceAssetNo], TM1.[MobileMaintenanceNotes], TM1.[MobileMaintenanceCompletionDate], TM1.[ConditionID], TM1.[ContactID]"


	#End Region

	''' <summary>
	''' Resets the adapter for a new call: a placeholder typed DataSet, the per-call fields through
	''' Initialize, and a new DataStore built from the configured connection string and transaction
	''' slot name. Initialize runs first, so the transaction taken from the thread slot is already
	''' in place before any connection is requested.
	''' </summary>
	Private Sub InitializeMembers()
		' Only a placeholder: each fill and update method replaces it with the caller's DataSet,
		' and the count methods never use it.
		eaMobileMaintenanceSet = new eaMobileMaintenanceDataSet()
		Me.Initialize()
		' A new DataStore is made for every call and disposed by Cleanup, so it must not be used
		' after the call that created it ends.
		dsDefault = New DataStore(new Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

	#Region " Database Level Select Methods "

	''' <summary>
	''' Set before a call to make fills, counts and updates run on that transaction's connection. If
	''' it is left as Nothing, Initialize fills it from the thread slot, and the value then persists
	''' for later calls on this instance.
	''' </summary>
	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Return Me.daCurrentTransaction
		End Get
		Set
			Me.daCurrentTransaction = value
		End Set
	End Property

	''' <summary>
	''' The mapping action is fixed at Passthrough, and the setter discards whatever is assigned.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

	''' <summary>
	''' Fixed at Ignore no matter what is assigned.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	''' <summary>
	''' A new empty collection is returned on every read, so mappings added to it are not kept and
	''' have no effect on fills.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New Common.DataTableMappingCollection()
		End Get
	End Property

	''' <summary>
	''' Reads nothing from the database and ignores schemaType. It returns the tables the DataSet
	''' already has, in collection order, or an empty array when it has none, because a count of 0
	''' gives an upper bound of -1.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim dataTables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(dataTables, 0)
		Return dataTables
	End Function
	''
	' Fills the given dataSet with the eaMobileMaintenance table from the
	' data store. A IDataRecord object is used to look up the
	' appropriate MobileMaintenanceID.
	''
	Public Overridable Overloads Function Fill(ByVal dataSet as eaMobileMaintenanceDataSet, ByVal dataRecord as IDataRecord) As Integer
		' CLng converts the record's key column, so a DBNull or non-numeric value there throws
		' before any query runs.
		Return Me.Fill(dataSet, CLng(dataRecord("MobileMaintenanceID")))
	End Function

	''
	' Fills the given dataSet with the eaMobileMaintenance table from the
	' data store. A DataRow object is used to look up the appropriate MobileMaintenanceID.
	''
	Public Overridable Overloads Function Fill(ByVal dataSet as eaMobileMaintenanceDataSet, ByVal dataRecord as DataRow) As Integer
		' Uses the same key extraction as the IDataRecord overload, so a row whose key is DBNull
		' fails in CLng.
		Return Me.Fill(dataSet, CLng(dataRecord("MobileMaintenanceID")))
	End Function

	''
	' Fills the given dataSet with the eaMobileMaintenance table from the
	' data store. Takes primitive data types for looking up the appropriate
	' MobileMaintenanceID.
	''
	Public Overridable Overloads Function Fill(ByVal dataSet as eaMobileMaintenanceDataSet, ByVal mobileMaintenanceID as long) As Integer Implements IeaMobileMaintenanceDataAdapter.Fill
		' A missing key becomes eaMobileMaintenanceNotFoundException with a message formatted from
		' the resource strings, so callers get an exception instead of an empty table. On success
		' the result is 0, not a row count.
		If not Me.FillByMobileMaintenanceID(dataSet, mobileMaintenanceID) Then
			Throw new eaMobileMaintenanceNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("eaMobileMaintenance")))
		End If
		Return 0
	End Function

	''
	' Fills the given dataSet with the eaMobileMaintenance table from the
	' data store. When fill parameters are set, the primary key criteria
	' is loaded from them.
	''
	Public Overridable Overloads Function Fill(ByVal dataSet as eaMobileMaintenanceDataSet) As Integer Implements IeaMobileMaintenanceDataAdapter.Fill
		' Once GetFillParameters has been called, this branch is taken. The first parameter's
		' value is turned into text and parsed as Int64, so a Value of 42 loads key 42, and a
		' non-numeric value throws in Parse.
		If not fillDataParameters is Nothing Then
			Me.Fill(dataSet, long.Parse(fillDataParameters(0).Value.ToString))
		Else
			Try
				' In the whole-table branch, InitializeMembers runs inside Try, so Cleanup
				' disposes the DataStore even if the connection cannot be obtained.
				Me.InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

				' The caller's DataSet replaces the placeholder, so the loaded rows land directly
				' in it.
				Me.eaMobileMaintenanceSet = dataSet

				' startRow 0 and maxRows -1 select the unpaged query and let the load loop run
				' until the reader is exhausted.
				Me.LoadChildEamobilemaintenance(0, -1)

				' Marks the loaded rows Unchanged, so a later Update sends nothing for them until
				' they are edited.
				dataSet.AcceptChanges()

			Finally
				Me.Cleanup()
			End Try
		End If
		Return 0
	End Function


	''' <summary>
	''' Returns True when at least one row with the key was loaded. A detached seed row holding only
	''' the key is created first, because the scan reads its parameter from the current row and then
	''' fills that same row with the stored columns before adding it.
	''' </summary>
	Public Overridable Function FillByMobileMaintenanceID(ByVal dataSet as eaMobileMaintenanceDataSet, ByVal mobileMaintenanceID as long) As Boolean Implements IeaMobileMaintenanceDataAdapter.FillByMobileMaintenanceID
		Me.InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		Me.eaMobileMaintenanceSet = dataSet
		' The new row has the table's schema but is not yet in the table; here it only supplies
		' the query parameter.
		Me.roweaMobileMaintenance = Me.eaMobileMaintenanceSet.eaMobileMaintenance.NeweaMobileMaintenanceRow()
		Me.roweaMobileMaintenance.MobileMaintenanceID = mobileMaintenanceID
		Try
			Me.LoadByMobileMaintenanceID(0, -1)

			dataSet.AcceptChanges()

		Finally
			Me.Cleanup()
		End Try
		' LoadDataEamobilemaintenance leaves RcdFound64 at 1 whenever it added a row. For one
		' match, the loop adds it, the next read finds nothing and sets 0, and the post-loop check
		' restores 1, so this returns True.
		If RcdFound64 = 0 Then FillByMobileMaintenanceID = False Else FillByMobileMaintenanceID = True
	End Function


	''' <summary>
	''' Loads every row with the given ConditionID through the same seed-row approach. The function
	''' never assigns its result, so it returns 0 rather than the number of rows.
	''' </summary>
	Public Overridable Function FillByConditionID(ByVal dataSet as eaMobileMaintenanceDataSet, ByVal conditionID as long) As Integer Implements IeaMobileMaintenanceDataAdapter.FillByConditionID
		Me.InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		Me.eaMobileMaintenanceSet = dataSet
		Me.roweaMobileMaintenance = Me.eaMobileMaintenanceSet.eaMobileMaintenance.NeweaMobileMaintenanceRow()
		Me.roweaMobileMaintenance.ConditionID = conditionID
		Try
			Me.LoadByConditionID(0, -1)

			dataSet.AcceptChanges()

		Finally
			Me.Cleanup()

		End Try
	End Function


	''' <summary>
	''' Paged variant. startRow is zero-based and maxRows is the page size, so startRow 20 with
	''' maxRows 10 yields rows 21 to 30 in MobileMaintenanceID order.
	''' </summary>
	Public Overridable Function FillPageByConditionID(ByVal dataSet as eaMobileMaintenanceDataSet, ByVal conditionID as long, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaMobileMaintenanceDataAdapter.FillPageByConditionID
		Me.InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		Me.eaMobileMaintenanceSet = dataSet
		Me.roweaMobileMaintenance = Me.eaMobileMaintenanceSet.eaMobileMaintenance.NeweaMobileMaintenanceRow()
		Me.roweaMobileMaintenance.ConditionID = conditionID
		Try
			' startRow and maxRows go straight to the scan, which builds the TOP or ROW_NUMBER
			' query from them.
			Me.LoadByConditionID(startRow, maxRows)

			dataSet.AcceptChanges()

		Finally
			Me.Cleanup()

		End Try
	End Function

	''' <summary>
	''' Counts matching rows without touching any DataSet, and Cleanup runs even if the query fails.
	''' </summary>
	Public Overridable Function GetRecordCountByConditionID(ByVal conditionID as long) As Integer Implements IeaMobileMaintenanceDataAdapter.GetRecordCountByConditionID
		Try
			Me.InitializeMembers()
			GetRecordCountByConditionID = GetInternalRecordCountByConditionID(conditionID)
		Finally
			Me.Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountByConditionID(ByVal conditionID as long) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' NOLOCK reads without waiting on other transactions' locks, so the count can include
		' uncommitted inserts or miss uncommitted deletes.
		cmeaMobileMaintenanceSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [eaMobileMaintenance] WITH (NOLOCK) WHERE [ConditionID] = @ConditionID ", False)

		' Parameters are added only when the command has none, so a command that GetCommand
		' returns with its parameter already in place does not get a duplicate.
		If cmeaMobileMaintenanceSelect1.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileMaintenanceSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConditionID", DbType.Int64))
		End If
		cmeaMobileMaintenanceSelect1.SetParameter(0, conditionID)
		eaMobileMaintenanceSelect1 = cmeaMobileMaintenanceSelect1.FetchData()

		' A null result maps to 0; otherwise GetInt32 reads COUNT(*)'s int value.
		If eaMobileMaintenanceSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = eaMobileMaintenanceSelect1.GetInt32(0)
		End If
		eaMobileMaintenanceSelect1.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Works like FillByConditionID but filters on ContactID, and its result is likewise left at 0.
	''' </summary>
	Public Overridable Function FillByContactID(ByVal dataSet as eaMobileMaintenanceDataSet, ByVal contactID as long) As Integer Implements IeaMobileMaintenanceDataAdapter.FillByContactID
		Me.InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		Me.eaMobileMaintenanceSet = dataSet
		Me.roweaMobileMaintenance = Me.eaMobileMaintenanceSet.eaMobileMaintenance.NeweaMobileMaintenanceRow()
		Me.roweaMobileMaintenance.ContactID = contactID
		Try
			Me.LoadByContactID(0, -1)

			dataSet.AcceptChanges()

		Finally
			Me.Cleanup()

		End Try
	End Function


	''' <summary>
	''' Pages by ContactID, with the same zero-based startRow and page-size maxRows as
	''' FillPageByConditionID.
	''' </summary>
	Public Overridable Function FillPageByContactID(ByVal dataSet as eaMobileMaintenanceDataSet, ByVal contactID as long, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaMobileMaintenanceDataAdapter.FillPageByContactID
		Me.InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		Me.eaMobileMaintenanceSet = dataSet
		Me.roweaMobileMaintenance = Me.eaMobileMaintenanceSet.eaMobileMaintenance.NeweaMobileMaintenanceRow()
		Me.roweaMobileMaintenance.ContactID = contactID
		Try
			Me.LoadByContactID(startRow, maxRows)

			dataSet.AcceptChanges()

		Finally
			Me.Cleanup()

		End Try
	End Function

	''' <summary>
	''' Counts rows for one ContactID the same way the ConditionID count does.
	''' </summary>
	Public Overridable Function GetRecordCountByContactID(ByVal contactID as long) As Integer Implements IeaMobileMaintenanceDataAdapter.GetRecordCountByContactID
		Try
			Me.InitializeMembers()
			GetRecordCountByContactID = GetInternalRecordCountByContactID(contactID)
		Finally
			Me.Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountByContactID(ByVal contactID as long) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		cmeaMobileMaintenanceSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [eaMobileMaintenance] WITH (NOLOCK) WHERE [ContactID] = @ContactID ", False)

		If cmeaMobileMaintenanceSelect2.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileMaintenanceSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))
		End If
		cmeaMobileMaintenanceSelect2.SetParameter(0, contactID)
		eaMobileMaintenanceSelect2 = cmeaMobileMaintenanceSelect2.FetchData()

		If eaMobileMaintenanceSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = eaMobileMaintenanceSelect2.GetInt32(0)
		End If
		eaMobileMaintenanceSelect2.Close()
		Return recordCount
	End Function

	#End Region

	#Region " Overload Select Methods "

	''' <summary>
	''' The IDataAdapter entry point. A typed set is filled in place. Any other DataSet gets a
	''' temporary typed set that is filled and then merged in, and the merge path returns 0.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IeaMobileMaintenanceDataAdapter.Fill
		Me.eaMobileMaintenanceSet = TryCast(dataSet, eaMobileMaintenanceDataSet)

		If not Me.eaMobileMaintenanceSet is Nothing Then
			Return Me.Fill(Me.eaMobileMaintenanceSet)
		Else
			Me.eaMobileMaintenanceSet = new eaMobileMaintenanceDataSet()
			Me.Fill(Me.eaMobileMaintenanceSet)
			' Merge uses its default schema action, so the eaMobileMaintenance table is added to
			' the caller's DataSet if it is missing there.
			dataSet.Merge(Me.eaMobileMaintenanceSet)
			Return 0
		End If
	End Function

	#End Region

	#Region " Paging Select Methods "

	''' <summary>
	''' Loads one page of the whole table. A negative maxRows returns every row, and maxRows 0
	''' returns an empty page either through TOP 0 or through an empty BETWEEN range.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet as eaMobileMaintenanceDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaMobileMaintenanceDataAdapter.FillPage
		Me.InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		Me.eaMobileMaintenanceSet = dataSet
		Try
			Me.LoadChildEamobilemaintenance(startRow, maxRows)

			dataSet.AcceptChanges()

		Finally
			Me.Cleanup()
		End Try
	End Function

	#End Region

	#Region " Get Record Count Methods "

	''' <summary>
	''' Counts all rows in the table, including uncommitted ones because of NOLOCK.
	''' </summary>
	Public Overridable Function GetRecordCount() As Integer Implements IeaMobileMaintenanceDataAdapter.GetRecordCount
		Try
			Me.InitializeMembers()
			GetRecordCount = GetInternalRecordCount()
		Finally
			Me.Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' There is no WHERE clause, so the count covers the whole table.
		cmeaMobileMaintenanceSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [eaMobileMaintenance] WITH (NOLOCK) ", False)
		eaMobileMaintenanceSelect3 = cmeaMobileMaintenanceSelect3.FetchData()

		If eaMobileMaintenanceSelect3.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = eaMobileMaintenanceSelect3.GetInt32(0)
		End If
		eaMobileMaintenanceSelect3.Close()
		Return recordCount
	End Function

	#End Region

	''' <summary>
	''' Returns the same array on every call after the first. The caller sets Value on its single
	''' Int64 MobileMaintenanceID parameter, and the typed Fill(dataSet) then reads it.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If fillDataParameters is Nothing Then
			' The parameter comes from the SqlClient provider factory, which matches the provider
			' name given to the DataStore.
			Dim MobileMaintenanceIDParam As Common.DbParameter = Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
			MobileMaintenanceIDParam.ParameterName = "MobileMaintenanceID"
			MobileMaintenanceIDParam.DbType = DbType.Int64
			fillDataParameters = New Common.DbParameter(){MobileMaintenanceIDParam}
		End If

		Return fillDataParameters
	End Function

	#Region " Database Level Update Methods "

	''
	' Extracts changes from the given dataSet and executes appropriate update
	' statements against the data store.
	''
	Public Overridable Overloads Function Update(ByVal dataSet as DataSet) As Integer Implements System.Data.IDataAdapter.Update, IeaMobileMaintenanceDataAdapter.Update
		' Update needs the typed set. CType throws for any other DataSet type, while Nothing
		' reaches the ArgumentException branch.
		Me.InitializeMembers()
		Me.eaMobileMaintenanceSet = CType(dataSet, eaMobileMaintenanceDataSet)
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If not Me.eaMobileMaintenanceSet is Nothing Then
			Try
				' All inserts, updates and deletes in this call share one database transaction, so
				' a failure on any row undoes every statement already sent.
				connDefault.BeginTransaction()
				Dim rowMobileMaintenance as eaMobileMaintenanceDataSet.eaMobileMaintenanceRow
				' The table still holds rows in Deleted state until AcceptChanges, so they are
				' enumerated here too.
				For Each rowMobileMaintenance in Me.eaMobileMaintenanceSet.eaMobileMaintenance
					Me.roweaMobileMaintenance = rowMobileMaintenance
					' Rows with no pending change are skipped.
					If Helpers.IsRowChanged(Me.roweaMobileMaintenance)
						' Must run before the statement is chosen. It sets Gx_mode, captures the
						' original values for the concurrency check, flags deletions in _Gxremove,
						' and swaps a deleted row for a copy that holds its original values.
						Me.ReadRowEamobilemaintenance()
						' Added rows become INSERTs. Other changed rows become a DELETE when
						' flagged for removal and an UPDATE otherwise.
						If Me.roweaMobileMaintenance.RowState = DataRowState.Added
							Me.InsertEamobilemaintenance()
						Else
							If Me._Gxremove
								Me.Delete()
							Else
								Me.UpdateEamobilemaintenance()
							End If
						End If
					End If
				Next
				' Changes are accepted after the commit. If the commit throws, the rollback
				' runs and the DataSet still shows the rows as pending.
				connDefault.Commit()
				dataSet.AcceptChanges()
			Catch ex As Exception
				' Any failure, including the concurrency, lock and foreign-key exceptions raised
				' per row, rolls back the whole batch and is rethrown unchanged.
				connDefault.Rollback()
				Throw
			Finally
				Cleanup()
			End Try
		Else
			' Reached only when the argument is Nothing.
			Throw new ArgumentException(resourceManager.GetString("nulldset"))
		End If
	End Function

	#End Region

	#Region " Add, Read and Load Row Methods "

	''' <summary>
	''' Adds the pending row to the table; the load loop calls this once for each record it reads.
	''' </summary>
	Private Sub LoadRowEamobilemaintenance()
		Me.AddRowEamobilemaintenance()
	End Sub


	Private Sub ReadRowEamobilemaintenance()
		' The statement mode follows the row state and is what the concurrency check and the
		' Updating event see.
		Gx_mode = Deklarit.Utils.Mode.FromRowState(Me.roweaMobileMaintenance.RowState)

		' A deleted row's current values cannot be read or written, so the date is left alone for
		' it. For other rows, the time part of the completion date is cleared before the row is
		' written.
		If Me.roweaMobileMaintenance.RowState <> DataRowState.Deleted Then
		Me.roweaMobileMaintenance("MobileMaintenanceCompletionDate") = Deklarit.Utils.DateTimeUtil.ResetTimeObject(Me.roweaMobileMaintenance("MobileMaintenanceCompletionDate"))
		End If
		' The concurrency check compares against the values the row had when it was loaded, which
		' only exist in the Original version for non-added rows. Added rows have no Original
		' version, so their current values are taken instead.
		If Me.roweaMobileMaintenance.RowState <> DataRowState.Added Then
			m__MobileMaintenanceAssetNoOriginal = Me.roweaMobileMaintenance("MobileMaintenanceAssetNo", DataRowVersion.Original)
			m__MobileMaintenanceNotesOriginal = Me.roweaMobileMaintenance("MobileMaintenanceNotes", DataRowVersion.Original)
			m__MobileMaintenanceCompletionDateOriginal = Me.roweaMobileMaintenance("MobileMaintenanceCompletionDate", DataRowVersion.Original)
			m__ConditionIDOriginal = Me.roweaMobileMaintenance("ConditionID", DataRowVersion.Original)
			m__ContactIDOriginal = Me.roweaMobileMaintenance("ContactID", DataRowVersion.Original)
		Else
			m__MobileMaintenanceAssetNoOriginal = Me.roweaMobileMaintenance("MobileMaintenanceAssetNo")
			m__MobileMaintenanceNotesOriginal = Me.roweaMobileMaintenance("MobileMaintenanceNotes")
			m__MobileMaintenanceCompletionDateOriginal = Me.roweaMobileMaintenance("MobileMaintenanceCompletionDate")
			m__ConditionIDOriginal = Me.roweaMobileMaintenance("ConditionID")
			m__ContactIDOriginal = Me.roweaMobileMaintenance("ContactID")
		End If
		_Gxremove = Me.roweaMobileMaintenance.RowState = DataRowState.Deleted
		
		' Later steps read column values from the current row, which a deleted DataRow does not
		' allow, so the deleted row is swapped for a copy of its original values.
		If _Gxremove = True Then
			Me.roweaMobileMaintenance = CType(DataSetUtil.CloneOriginalDataRow(Me.roweaMobileMaintenance), eaMobileMaintenanceDataSet.eaMobileMaintenanceRow)
		End If
	End Sub

	#End Region

	#Region " Error/Exception Methods "

	''' <summary>
	''' Called after a statement reports a foreign-key error, to name the missing parent. It looks
	''' up ConditionID in eaCondition and then ContactID in xContacts, and throws the matching
	''' specific exception for the first one absent. When both exist it throws the generic
	''' ForeignKeyNotFoundException, so every path ends in an exception.
	''' </summary>
	Private Sub CheckIntegrityErrorsEamobilemaintenance()
		Dim xContactsSelect1 As IDataReader
		Dim cmxContactsSelect1 As ReadWriteCommand
		Dim eaConditionSelect1 As IDataReader
		' With NOLOCK, a parent inserted by another uncommitted transaction is still seen as
		' present.
		Dim cmeaConditionSelect1 As ReadWriteCommand = connDefault.GetCommand("SELECT [ConditionID] FROM [eaCondition] WITH (NOLOCK) WHERE [ConditionID] = @ConditionID ", False)

		If cmeaConditionSelect1.IDbCommand.Parameters.Count = 0 Then
			cmeaConditionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConditionID", DbType.Int64))
		End If
		' The value comes from roweaMobileMaintenance, which at this point is the row whose
		' statement failed.
		cmeaConditionSelect1.SetParameter(0, roweaMobileMaintenance("ConditionID"))
		eaConditionSelect1 = cmeaConditionSelect1.FetchData()
		If Not cmeaConditionSelect1.HasMoreRows Then
			eaConditionSelect1.Close()
			Throw new eaConditionForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("eaCondition")))
		End If
		eaConditionSelect1.Close()
		cmxContactsSelect1 = connDefault.GetCommand("SELECT [ContactID] FROM [xContacts] WITH (NOLOCK) WHERE [ContactID] = @ContactID ", False)

		If cmxContactsSelect1.IDbCommand.Parameters.Count = 0 Then
			cmxContactsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))
		End If
		cmxContactsSelect1.SetParameter(0, roweaMobileMaintenance("ContactID"))
		xContactsSelect1 = cmxContactsSelect1.FetchData()
		If Not cmxContactsSelect1.HasMoreRows Then
			xContactsSelect1.Close()
			Throw new xContactsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("xContacts")))
		End If
		xContactsSelect1.Close()
		Throw new ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
	End Sub

	''' <summary>
	''' Loads the stored columns for the current row's MobileMaintenanceID into that row. RcdFound64
	''' becomes 1 on a hit and 0 on a miss.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim eaMobileMaintenanceSelect4 As IDataReader
		Dim cmeaMobileMaintenanceSelect4 As ReadWriteCommand = connDefault.GetCommand("SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID] FROM [eaMobileMaintenance] WITH (NOLOCK) WHERE [MobileMaintenanceID] = @MobileMaintenanceID ", False)

		If cmeaMobileMaintenanceSelect4.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileMaintenanceSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceID", DbType.Int64))
		End If
		cmeaMobileMaintenanceSelect4.SetParameter(0, roweaMobileMaintenance("MobileMaintenanceID"))
		eaMobileMaintenanceSelect4 = cmeaMobileMaintenanceSelect4.FetchData()

		If cmeaMobileMaintenanceSelect4.HasMoreRows Then
			RcdFound64 = 1
			Me.roweaMobileMaintenance("MobileMaintenanceID") = dsDefault.Db.GetInt64(eaMobileMaintenanceSelect4, 0)
			Me.roweaMobileMaintenance("MobileMaintenanceAssetNo") = dsDefault.Db.GetString(eaMobileMaintenanceSelect4, 1)
			Me.roweaMobileMaintenance("MobileMaintenanceNotes") = dsDefault.Db.GetString(eaMobileMaintenanceSelect4, 2)
			Me.roweaMobileMaintenance("MobileMaintenanceCompletionDate") = dsDefault.Db.GetDateTime(eaMobileMaintenanceSelect4, 3)
			Me.roweaMobileMaintenance("ConditionID") = dsDefault.Db.GetInt64(eaMobileMaintenanceSelect4, 4)
			Me.roweaMobileMaintenance("ContactID") = dsDefault.Db.GetInt64(eaMobileMaintenanceSelect4, 5)
			sMode64 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode64
		Else
			RcdFound64 = 0
		End If
		eaMobileMaintenanceSelect4.Close()
	End Sub


	''' <summary>
	''' Skipped in Insert mode. For updates and deletes it rereads the stored row WITH (UPDLOCK),
	''' which holds an update lock until the surrounding transaction ends. No other writer can then
	''' change the row between this check and the statement that follows.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyEamobilemaintenance()
		If Gx_mode <> StatementType.Insert Then
			Dim eaMobileMaintenanceSelect5 As IDataReader
			Dim cmeaMobileMaintenanceSelect5 As ReadWriteCommand = connDefault.GetCommand("SELECT [MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID] FROM [eaMobileMaintenance] WITH (UPDLOCK) WHERE [MobileMaintenanceID] = @MobileMaintenanceID ", False)

			If cmeaMobileMaintenanceSelect5.IDbCommand.Parameters.Count = 0 Then
				cmeaMobileMaintenanceSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceID", DbType.Int64))
			End If
			cmeaMobileMaintenanceSelect5.SetParameter(0, roweaMobileMaintenance("MobileMaintenanceID"))
			eaMobileMaintenanceSelect5 = cmeaMobileMaintenanceSelect5.FetchData()
			' When the command reports Locked, the check fails with
			' eaMobileMaintenanceDataLockedException before any comparison.
			If cmeaMobileMaintenanceSelect5.Locked Then
				eaMobileMaintenanceSelect5.Close()
				Throw new eaMobileMaintenanceDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("eaMobileMaintenance")))
			End If
			' The row passes only if it still exists and all five non-key columns equal the
			' originals captured by ReadRow. If the row was loaded with AssetNo A1 and another
			' user has since saved A2, the comparison fails and
			' eaMobileMaintenanceDataChangedException aborts the batch. A row deleted meanwhile
			' fails too, because HasMoreRows is false.
			If Not (cmeaMobileMaintenanceSelect5.HasMoreRows AndAlso StringUtil.ObjectStringEquals(m__MobileMaintenanceAssetNoOriginal, dsDefault.Db.GetString(eaMobileMaintenanceSelect5, 1)) AndAlso StringUtil.ObjectStringEquals(m__MobileMaintenanceNotesOriginal, dsDefault.Db.GetString(eaMobileMaintenanceSelect5, 2)) AndAlso DateTimeUtil.ObjectDateEquals(m__MobileMaintenanceCompletionDateOriginal, dsDefault.Db.GetDateTime(eaMobileMaintenanceSelect5, 3)) AndAlso m__ConditionIDOriginal.Equals(dsDefault.Db.GetInt64(eaMobileMaintenanceSelect5, 4)) AndAlso m__ContactIDOriginal.Equals(dsDefault.Db.GetInt64(eaMobileMaintenanceSelect5, 5))) Then
				eaMobileMaintenanceSelect5.Close()
				Throw new eaMobileMaintenanceDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("eaMobileMaintenance")))
			End If
			eaMobileMaintenanceSelect5.Close()
		End If
	End Sub


	''' <summary>
	''' Runs the concurrency check (which does nothing when Gx_mode is Insert), raises Updating,
	''' then inserts the row and reads back its new identity.
	''' </summary>
	Private Sub InsertEamobilemaintenance()
		Me.CheckOptimisticConcurrencyEamobilemaintenance()
		' Updating is raised before the parameters are filled from the row, so a handler that
		' edits the row changes what gets inserted.
		Me.AfterConfirmEamobilemaintenance()
		Dim eaMobileMaintenanceInsert1 As IDataReader
		' The trailing SELECT SCOPE_IDENTITY() returns the identity value generated by this insert
		' in the same batch, so the new key arrives without a second round trip.
		Dim cmeaMobileMaintenanceInsert1 As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [eaMobileMaintenance] ([MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID]) VALUES (@MobileMaintenanceAssetNo, @MobileMaintenanceNotes, @MobileMaintenanceCompletionDate, @ConditionID, @ContactID); SELECT SCOPE_IDENTITY()", False)

		If cmeaMobileMaintenanceInsert1.IDbCommand.Parameters.Count = 0 Then
			' Both text parameters are declared with size 50, the same as in the UPDATE.
			cmeaMobileMaintenanceInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceAssetNo", DbType.String, 50))
			cmeaMobileMaintenanceInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceNotes", DbType.String, 50))
			cmeaMobileMaintenanceInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceCompletionDate", DbType.Date))
			cmeaMobileMaintenanceInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConditionID", DbType.Int64))
			cmeaMobileMaintenanceInsert1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))
		End If
		' With these mask bits set, the outcome is read from the ForeignKeyError and DupKey flags
		' checked after FetchData.
		cmeaMobileMaintenanceInsert1.ErrorMask = cmeaMobileMaintenanceInsert1.ErrorMask Or ErrorMask.ForeignKey
		cmeaMobileMaintenanceInsert1.ErrorMask = cmeaMobileMaintenanceInsert1.ErrorMask Or ErrorMask.DuplicateKey
		cmeaMobileMaintenanceInsert1.SetParameter(0, roweaMobileMaintenance("MobileMaintenanceAssetNo"))
		cmeaMobileMaintenanceInsert1.SetParameter(1, roweaMobileMaintenance("MobileMaintenanceNotes"))
		' SetParameterDateObject is used for the completion date, the only DbType.Date parameter.
		cmeaMobileMaintenanceInsert1.SetParameterDateObject(2, roweaMobileMaintenance("MobileMaintenanceCompletionDate"))
		cmeaMobileMaintenanceInsert1.SetParameter(3, roweaMobileMaintenance("ConditionID"))
		cmeaMobileMaintenanceInsert1.SetParameter(4, roweaMobileMaintenance("ContactID"))
		eaMobileMaintenanceInsert1 = cmeaMobileMaintenanceInsert1.FetchData()

		If Not cmeaMobileMaintenanceInsert1.ForeignKeyError AndAlso Not cmeaMobileMaintenanceInsert1.DupKey Then
			' SCOPE_IDENTITY() yields a numeric value, hence GetDecimal and the conversion to
			' Int64. Writing it back gives the DataSet row the key the database assigned, so an
			' insert that received 1057 leaves MobileMaintenanceID set to 1057.
			Me.roweaMobileMaintenance.MobileMaintenanceID = Convert.ToInt64(eaMobileMaintenanceInsert1.GetDecimal(0))
			eaMobileMaintenanceInsert1.Close()
		End If
		' A foreign-key failure is turned into a specific exception that names the missing parent
		' table.
		If cmeaMobileMaintenanceInsert1.ForeignKeyError Then
			Me.CheckIntegrityErrorsEamobilemaintenance()
		End If
		' A duplicate-key failure becomes a ConstraintException whose message names the table.
		If cmeaMobileMaintenanceInsert1.DupKey Then
			Throw New System.Data.ConstraintException(String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}: duplicate key", resourceManagerTables.GetString("eaMobileMaintenance")))
		End If

		' Updated fires only after the statement has gone through, and it carries the row with its
		' new key.
		Me.OneaMobileMaintenanceUpdated(New eaMobileMaintenanceEventArgs(Me.roweaMobileMaintenance, StatementType.Insert))
		Me.EndLevelEamobilemaintenance()
	End Sub


	''' <summary>
	''' Same shape as the insert: concurrency check against the locked stored row, the Updating
	''' event, then an UPDATE of all five non-key columns matched on MobileMaintenanceID.
	''' </summary>
	Private Sub UpdateEamobilemaintenance()
		Me.CheckOptimisticConcurrencyEamobilemaintenance()
		Me.AfterConfirmEamobilemaintenance()
		Dim cmeaMobileMaintenanceUpdateByMobileMaintenanceID1 As ReadWriteCommand = connDefault.GetCommand("UPDATE [eaMobileMaintenance] SET [MobileMaintenanceAssetNo]=@MobileMaintenanceAssetNo, [MobileMaintenanceNotes]=@MobileMaintenanceNotes, [MobileMaintenanceCompletionDate]=@MobileMaintenanceCompletionDate, [ConditionID]=@ConditionID, [ContactID]=@ContactID  WHERE [MobileMaintenanceID] = @MobileMaintenanceID", False)

		If cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceAssetNo", DbType.String, 50))
			cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceNotes", DbType.String, 50))
			cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceCompletionDate", DbType.Date))
			cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConditionID", DbType.Int64))
			cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))
			cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceID", DbType.Int64))
		End If
		cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.ErrorMask = cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.ErrorMask Or ErrorMask.ForeignKey
		cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.SetParameter(0, roweaMobileMaintenance("MobileMaintenanceAssetNo"))
		cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.SetParameter(1, roweaMobileMaintenance("MobileMaintenanceNotes"))
		cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.SetParameterDateObject(2, roweaMobileMaintenance("MobileMaintenanceCompletionDate"))
		cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.SetParameter(3, roweaMobileMaintenance("ConditionID"))
		cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.SetParameter(4, roweaMobileMaintenance("ContactID"))
		cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.SetParameter(5, roweaMobileMaintenance("MobileMaintenanceID"))
		' ExecuteStmt is used because the UPDATE returns no result set.
		cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.ExecuteStmt()

		' A foreign-key failure caused by the new ConditionID or ContactID is explained by
		' CheckIntegrityErrorsEamobilemaintenance.
		If cmeaMobileMaintenanceUpdateByMobileMaintenanceID1.ForeignKeyError Then
			Me.CheckIntegrityErrorsEamobilemaintenance()
		End If

		Me.OneaMobileMaintenanceUpdated(New eaMobileMaintenanceEventArgs(Me.roweaMobileMaintenance, StatementType.Update))
		Me.EndLevelEamobilemaintenance()
	End Sub


	''' <summary>
	''' Forces Delete mode first, so the concurrency check runs and the Updating event reports a
	''' delete. The row here is the copy of original values made by ReadRow, so its
	''' MobileMaintenanceID is the stored key.
	''' </summary>
	Private Sub Delete()
		Gx_mode = StatementType.Delete
		Me.CheckOptimisticConcurrencyEamobilemaintenance()
		Me.AfterConfirmEamobilemaintenance()
		' The DELETE matches on the key alone; the concurrency check above has already compared
		' the stored values.
		Dim cmeaMobileMaintenanceDeleteByMobileMaintenanceID1 As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [eaMobileMaintenance]  WHERE [MobileMaintenanceID] = @MobileMaintenanceID", False)

		If cmeaMobileMaintenanceDeleteByMobileMaintenanceID1.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileMaintenanceDeleteByMobileMaintenanceID1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceID", DbType.Int64))
		End If
		cmeaMobileMaintenanceDeleteByMobileMaintenanceID1.ErrorMask = cmeaMobileMaintenanceDeleteByMobileMaintenanceID1.ErrorMask Or ErrorMask.ForeignKey
		cmeaMobileMaintenanceDeleteByMobileMaintenanceID1.SetParameter(0, roweaMobileMaintenance("MobileMaintenanceID"))
		cmeaMobileMaintenanceDeleteByMobileMaintenanceID1.ExecuteStmt()
		' Updated is raised before the row's own Delete, while handlers can still read its values.
		Me.OneaMobileMaintenanceUpdated(New eaMobileMaintenanceEventArgs(Me.roweaMobileMaintenance, StatementType.Delete))
		Me.roweaMobileMaintenance.Delete()
		' The mode is saved and restored around EndLevel, so Gx_mode ends as it was before this
		' step.
		sMode64 = Gx_mode
		Gx_mode = StatementType.Delete
		Me.EndLevelEamobilemaintenance()
		Gx_mode = sMode64
	End Sub


	''' <summary>
	''' Clears the modified flag once a row's statement has completed.
	''' </summary>
	Private Sub EndLevelEamobilemaintenance()
		IsModified = 0
	End Sub


	#End Region

	#Region " Scan and Load Methods "

	''' <summary>
	''' Builds and opens the key query in one of three shapes. A negative maxRows gives an unlimited
	''' ordered SELECT, and maxRows 0 or more with startRow 0 gives SELECT TOP maxRows. A nonzero
	''' startRow wraps the query in ROW_NUMBER over MobileMaintenanceID and keeps DK_PAGENUM from
	''' startRow+1 to startRow+maxRows, so 5 and 5 give rows 6 to 10.
	''' </summary>
	Private Sub ScanByMobileMaintenanceID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[MobileMaintenanceID] = @MobileMaintenanceID"
		If maxRows >= 0
			If startRow = 0
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString64 & " " & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK)" & _
				 "" & m_WhereString & _
				 " ORDER BY TM1.[MobileMaintenanceID]"
			Else
				' ROW_NUMBER is ordered by MobileMaintenanceID, so pages stay consistent between
				' calls as long as no rows are added or removed in between.
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString64 & ", ROW_NUMBER() OVER " & _
				 " ( " & _
				 " ORDER BY TM1.[MobileMaintenanceID] " & _
				 ") AS DK_PAGENUM  " & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK) " & _
				 m_WhereString & _
				 " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow+1).ToString() & " AND " & (startRow+maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString64 & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK)" & _
				 "" & m_WhereString & " ORDER BY TM1.[MobileMaintenanceID] "
		End If
		' The command and reader are kept in fields because ScanNextEamobilemaintenance and
		' ScanEndEamobilemaintenance keep using them after this method returns.
		cmeaMobileMaintenanceSelect6 = connDefault.GetCommand(scmdbuf, False)

		If cmeaMobileMaintenanceSelect6.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileMaintenanceSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceID", DbType.Int64))
		End If
		' The key value is read from the seed row that FillByMobileMaintenanceID prepared.
		cmeaMobileMaintenanceSelect6.SetParameter(0, roweaMobileMaintenance("MobileMaintenanceID"))
		eaMobileMaintenanceSelect6 = cmeaMobileMaintenanceSelect6.FetchData()
			
		' Cleared so that ScanLoad sets it only when the reader has a current row.
		RcdFound64 = 0
		' ScanLoad copies the first reader row into the pending row, and LoadData then drives the
		' rest of the loop and closes the reader.
		Me.ScanLoadEamobilemaintenance()
		Me.LoadDataEamobilemaintenance(maxRows)
	End Sub

	''' <summary>
	''' Uses the same three query shapes as the key scan, filtered on the ContactID taken from the
	''' seed row.
	''' </summary>
	Private Sub ScanByContactID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[ContactID] = @ContactID"
		If maxRows >= 0
			If startRow = 0
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString64 & " " & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK)" & _
				 "" & m_WhereString & _
				 " ORDER BY TM1.[MobileMaintenanceID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString64 & ", ROW_NUMBER() OVER " & _
				 " ( " & _
				 " ORDER BY TM1.[MobileMaintenanceID] " & _
				 ") AS DK_PAGENUM  " & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK) " & _
				 m_WhereString & _
				 " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow+1).ToString() & " AND " & (startRow+maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString64 & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK)" & _
				 "" & m_WhereString & " ORDER BY TM1.[MobileMaintenanceID] "
		End If
		cmeaMobileMaintenanceSelect6 = connDefault.GetCommand(scmdbuf, False)

		If cmeaMobileMaintenanceSelect6.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileMaintenanceSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))
		End If
		cmeaMobileMaintenanceSelect6.SetParameter(0, roweaMobileMaintenance("ContactID"))
		eaMobileMaintenanceSelect6 = cmeaMobileMaintenanceSelect6.FetchData()
			
		RcdFound64 = 0
		Me.ScanLoadEamobilemaintenance()
		Me.LoadDataEamobilemaintenance(maxRows)
	End Sub

	''' <summary>
	''' Uses the same three query shapes, filtered on the ConditionID taken from the seed row.
	''' </summary>
	Private Sub ScanByConditionID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[ConditionID] = @ConditionID"
		If maxRows >= 0
			If startRow = 0
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString64 & " " & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK)" & _
				 "" & m_WhereString & _
				 " ORDER BY TM1.[MobileMaintenanceID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString64 & ", ROW_NUMBER() OVER " & _
				 " ( " & _
				 " ORDER BY TM1.[MobileMaintenanceID] " & _
				 ") AS DK_PAGENUM  " & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK) " & _
				 m_WhereString & _
				 " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow+1).ToString() & " AND " & (startRow+maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString64 & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK)" & _
				 "" & m_WhereString & " ORDER BY TM1.[MobileMaintenanceID] "
		End If
		cmeaMobileMaintenanceSelect6 = connDefault.GetCommand(scmdbuf, False)

		If cmeaMobileMaintenanceSelect6.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileMaintenanceSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConditionID", DbType.Int64))
		End If
		cmeaMobileMaintenanceSelect6.SetParameter(0, roweaMobileMaintenance("ConditionID"))
		eaMobileMaintenanceSelect6 = cmeaMobileMaintenanceSelect6.FetchData()
			
		RcdFound64 = 0
		Me.ScanLoadEamobilemaintenance()
		Me.LoadDataEamobilemaintenance(maxRows)
	End Sub

	''' <summary>
	''' The unfiltered scan used for whole-table and paged loads; the WHERE clause is empty, so no
	''' parameter is bound.
	''' </summary>
	Private Sub ScanStartEamobilemaintenance(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = ""

		If maxRows >= 0
			If startRow = 0
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString64 & " " & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK)" & _
				 "" & m_WhereString & _
				 " ORDER BY TM1.[MobileMaintenanceID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString64 & ", ROW_NUMBER() OVER " & _
				 " ( " & _
				 " ORDER BY TM1.[MobileMaintenanceID] " & _
				 ") AS DK_PAGENUM  " & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK) " & _
				 m_WhereString & _
				 " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow+1).ToString() & " AND " & (startRow+maxRows).ToString()
			End If
		Else
			scmdbuf = "SELECT " & m_SelectString64 & _
				 " FROM [eaMobileMaintenance] TM1 WITH (NOLOCK)" & _
				 "" & m_WhereString & " ORDER BY TM1.[MobileMaintenanceID] "
		End If
		cmeaMobileMaintenanceSelect6 = connDefault.GetCommand(scmdbuf, False)

		eaMobileMaintenanceSelect6 = cmeaMobileMaintenanceSelect6.FetchData()
			
		RcdFound64 = 0
		Me.ScanLoadEamobilemaintenance()
		Me.LoadDataEamobilemaintenance(maxRows)
	End Sub

	''' <summary>
	''' Moves the reader one row forward and records in HasMoreRows whether a row is there. ScanLoad
	''' then copies it, or leaves RcdFound64 at 0 when the reader is exhausted.
	''' </summary>
	Private Sub ScanNextEamobilemaintenance()
		cmeaMobileMaintenanceSelect6.HasMoreRows = eaMobileMaintenanceSelect6.Read()
		RcdFound64 = 0

		Me.ScanLoadEamobilemaintenance()
	End Sub

	''' <summary>
	''' Copies the reader's current row into the pending row, by ordinals 0 to 5 matching
	''' m_SelectString64, and sets RcdFound64 to 1. When there is no row, the pending row is left
	''' untouched.
	''' </summary>
	Private Sub ScanLoadEamobilemaintenance()
		Gx_mode = StatementType.Select
		If cmeaMobileMaintenanceSelect6.HasMoreRows Then
			RcdFound64 = 1
			Me.roweaMobileMaintenance("MobileMaintenanceID") = dsDefault.Db.GetInt64(eaMobileMaintenanceSelect6, 0)
			Me.roweaMobileMaintenance("MobileMaintenanceAssetNo") = dsDefault.Db.GetString(eaMobileMaintenanceSelect6, 1)
			Me.roweaMobileMaintenance("MobileMaintenanceNotes") = dsDefault.Db.GetString(eaMobileMaintenanceSelect6, 2)
			Me.roweaMobileMaintenance("MobileMaintenanceCompletionDate") = dsDefault.Db.GetDateTime(eaMobileMaintenanceSelect6, 3)
			Me.roweaMobileMaintenance("ConditionID") = dsDefault.Db.GetInt64(eaMobileMaintenanceSelect6, 4)
			Me.roweaMobileMaintenance("ContactID") = dsDefault.Db.GetInt64(eaMobileMaintenanceSelect6, 5)

		End If
	End Sub

	''' <summary>
	''' Closes the scan reader; LoadData calls this once its loop ends, whether or not any row was
	''' read.
	''' </summary>
	Private Sub ScanEndEamobilemaintenance()
		eaMobileMaintenanceSelect6.Close()
	End Sub

	#End Region

	#Region " After Confirm Methods "


	''' <summary>
	''' Raises Updating with the current row and Gx_mode just before each INSERT, UPDATE or DELETE
	''' is built.
	''' </summary>
	Private Sub AfterConfirmEamobilemaintenance()
		Dim eArgs64 As eaMobileMaintenanceDataAdapter.eaMobileMaintenanceEventArgs
		eArgs64 = New eaMobileMaintenanceDataAdapter.eaMobileMaintenanceEventArgs(Me.roweaMobileMaintenance, Gx_mode)
		Me.OneaMobileMaintenanceUpdating(eArgs64)
	End Sub


	#End Region

	#Region " Load Child Methods "

	''' <summary>
	''' A new detached row becomes the pending row that the next reader row is copied into.
	''' </summary>
	Private Sub CreateNewRowEamobilemaintenance()
		Me.roweaMobileMaintenance =  Me.eaMobileMaintenanceSet.eaMobileMaintenance.NeweaMobileMaintenanceRow()
	End Sub


	''' <summary>
	''' Creates the pending row, then loads between BeginLoadData and EndLoadData, which suspend
	''' notifications, index maintenance and constraints on the table during the bulk add.
	''' EnforceConstraints is captured beforehand and reassigned afterwards, so the DataSet keeps
	''' its earlier setting.
	''' </summary>
	Private Sub LoadChildEamobilemaintenance(ByVal startRow As Integer, ByVal maxRows As Integer)
		Me.CreateNewRowEamobilemaintenance()
		Dim enforceConstraints As Boolean
		enforceConstraints = Me.eaMobileMaintenanceSet.EnforceConstraints

		Me.eaMobileMaintenanceSet.eaMobileMaintenance.BeginLoadData()

		Me.ScanStartEamobilemaintenance(startRow, maxRows)
		Me.eaMobileMaintenanceSet.eaMobileMaintenance.EndLoadData()
		Me.eaMobileMaintenanceSet.EnforceConstraints = enforceConstraints
	End Sub


	''' <summary>
	''' Adds rows until the reader runs out or maxRows rows have been added, advancing the reader
	''' after each add. The stop test is an inequality, so a negative maxRows such as -1 never
	''' matches and every row is loaded. With maxRows 3 and ten rows available, the loop stops after
	''' the third add.
	''' </summary>
	Private Sub LoadDataEamobilemaintenance(ByVal maxRows As Integer)
		Dim recordActuallyLoaded As Integer = 0

		If RcdFound64 <> 0
			Me.ScanLoadEamobilemaintenance()

			While RcdFound64 <> 0 AndAlso ( recordActuallyLoaded <> maxRows )

				recordActuallyLoaded = recordActuallyLoaded + 1
				Me.LoadRowEamobilemaintenance()

				' A fresh pending row is needed because the previous one now belongs to the table
				' and would be overwritten by the next copy.
				Me.CreateNewRowEamobilemaintenance()

				Me.ScanNextEamobilemaintenance()

			End While
		End If

		' ScanNext leaves RcdFound64 at 0 when the reader ends, so it is set back to 1 whenever
		' anything was added; FillByMobileMaintenanceID reads it as the found flag.
		If recordActuallyLoaded > 0
			RcdFound64 = 1
		End If
		Me.ScanEndEamobilemaintenance()
		' After the loop the field points at an unattached pending row, so it is moved to the last
		' row actually in the table.
		If eaMobileMaintenanceSet.eaMobileMaintenance.Count > 0
			roweaMobileMaintenance = eaMobileMaintenanceSet.eaMobileMaintenance(eaMobileMaintenanceSet.eaMobileMaintenance.Count - 1)
		End If
	End Sub

	#End Region

	#Region " Load By Key Statement "
	''' <summary>
	''' Unlike LoadChild, this creates no pending row, because the caller has already made one
	''' holding the key. The constraint and load-data handling is otherwise the same.
	''' </summary>
	Private Sub LoadByMobileMaintenanceID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraints As Boolean
		enforceConstraints = Me.eaMobileMaintenanceSet.EnforceConstraints

		Me.eaMobileMaintenanceSet.eaMobileMaintenance.BeginLoadData()

		Me.ScanByMobileMaintenanceID(startRow, maxRows)
		Me.eaMobileMaintenanceSet.eaMobileMaintenance.EndLoadData()
		Me.eaMobileMaintenanceSet.EnforceConstraints = enforceConstraints

		If eaMobileMaintenanceSet.eaMobileMaintenance.Count > 0
			roweaMobileMaintenance = eaMobileMaintenanceSet.eaMobileMaintenance(eaMobileMaintenanceSet.eaMobileMaintenance.Count - 1)
		End If
	End Sub
	#End Region

	#Region " Load By Key 1 Statement "
	''' <summary>
	''' Loads by ConditionID using the seed row the caller prepared, with the same BeginLoadData and
	''' EnforceConstraints handling.
	''' </summary>
	Private Sub LoadByConditionID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraints As Boolean
		enforceConstraints = Me.eaMobileMaintenanceSet.EnforceConstraints

		Me.eaMobileMaintenanceSet.eaMobileMaintenance.BeginLoadData()

		Me.ScanByConditionID(startRow, maxRows)
		Me.eaMobileMaintenanceSet.eaMobileMaintenance.EndLoadData()
		Me.eaMobileMaintenanceSet.EnforceConstraints = enforceConstraints

		If eaMobileMaintenanceSet.eaMobileMaintenance.Count > 0
			roweaMobileMaintenance = eaMobileMaintenanceSet.eaMobileMaintenance(eaMobileMaintenanceSet.eaMobileMaintenance.Count - 1)
		End If
	End Sub
	#End Region


	#Region " Load By Key 2 Statement "
	''' <summary>
	''' Loads by ContactID the same way, from the caller's seed row.
	''' </summary>
	Private Sub LoadByContactID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enforceConstraints As Boolean
		enforceConstraints = Me.eaMobileMaintenanceSet.EnforceConstraints

		Me.eaMobileMaintenanceSet.eaMobileMaintenance.BeginLoadData()

		Me.ScanByContactID(startRow, maxRows)
		Me.eaMobileMaintenanceSet.eaMobileMaintenance.EndLoadData()
		Me.eaMobileMaintenanceSet.EnforceConstraints = enforceConstraints

		If eaMobileMaintenanceSet.eaMobileMaintenance.Count > 0
			roweaMobileMaintenance = eaMobileMaintenanceSet.eaMobileMaintenance(eaMobileMaintenanceSet.eaMobileMaintenance.Count - 1)
		End If
	End Sub
	#End Region

	#Region " Private Load Row Methods "

	''' <summary>
	''' Attaches the pending row to the typed table. Adding a row that already belongs to a table
	''' throws, which is why the load loop creates a fresh row after each add.
	''' </summary>
	Private Sub AddRowEamobilemaintenance()
		eaMobileMaintenanceSet.eaMobileMaintenance.AddeaMobileMaintenanceRow(roweaMobileMaintenance)
	End Sub

	#End Region

	#Region " Update Events "
	'******************************************************************
	' Raised AFTER a eaMobileMaintenance table row is updated.
	'******************************************************************

	Public Event eaMobileMaintenanceUpdated As eaMobileMaintenanceUpdateEventHandler
	''' <summary>
	''' eaMobileMaintenanceUpdatedEvent is the event's hidden backing field in Visual Basic, and the
	''' check skips RaiseEvent when no handler is attached.
	''' </summary>
	Private Sub OneaMobileMaintenanceUpdated(ByVal e As eaMobileMaintenanceEventArgs)
		If Not eaMobileMaintenanceUpdatedEvent Is Nothing
			RaiseEvent eaMobileMaintenanceUpdated(Me, e)
		End If
	End Sub

	'******************************************************************
	' Raised BEFORE a eaMobileMaintenance table row is updated. This allows
	' dynamic intercept code to be inserted.
	'******************************************************************

	Public Event eaMobileMaintenanceUpdating As eaMobileMaintenanceUpdateEventHandler
	''' <summary>
	''' Raised before each statement with the row about to be written. Parameters are read from the
	''' row afterwards, so a handler's edits to its columns reach the database.
	''' </summary>
	Private Sub OneaMobileMaintenanceUpdating(ByVal e As eaMobileMaintenanceEventArgs)
		If Not eaMobileMaintenanceUpdatingEvent Is Nothing
			RaiseEvent eaMobileMaintenanceUpdating(Me, e)
		End If
	End Sub
	#End Region

	#Region " Cleanup and Initialize "

	''' <summary>
	''' Disposes the DataStore created by InitializeMembers; each call builds a fresh one, so this
	''' marks the end of a call.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Resets every per-call field. The original-value fields get new Object instances, which match
	''' no stored value until ReadRow sets them.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		' The table names used in error messages come from a resource named Tables in this
		' assembly.
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		RcdFound64 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		m__MobileMaintenanceAssetNoOriginal = new System.Object()
		m__MobileMaintenanceNotesOriginal = new System.Object()
		m__MobileMaintenanceCompletionDateOriginal = new System.Object()
		m__ConditionIDOriginal = new System.Object()
		m__ContactIDOriginal = new System.Object()
		IsModified = 0
		m_WhereString = ""

		' A Transaction set explicitly takes precedence. Otherwise the one stored in the thread's
		' named slot is used, which may itself be Nothing.
		If Transaction Is Nothing Then
			Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

	#End Region

	#Region " Deklarit Generated Items "
	#Region" Optimistic Concurrency variables "
	''' <summary>
	''' Captured by ReadRow before each statement and compared by the concurrency check against the
	''' locked stored row.
	''' </summary>
	Private m__MobileMaintenanceAssetNoOriginal As Object
	Private m__MobileMaintenanceNotesOriginal As Object
	Private m__MobileMaintenanceCompletionDateOriginal As Object
	Private m__ConditionIDOriginal As Object
	Private m__ContactIDOriginal As Object

	#End Region

	''' <summary>
	''' Replaced by every InitializeMembers call and disposed in Cleanup.
	''' </summary>
	Private dsDefault  As DataStore
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	Private connDefault As Deklarit.Data.ReadWriteConnection

	Private cmeaMobileMaintenanceSelect1 As ReadWriteCommand
	Private eaMobileMaintenanceSelect1 As IDataReader

	Private cmeaMobileMaintenanceSelect2 As ReadWriteCommand
	Private eaMobileMaintenanceSelect2 As IDataReader

	Private cmeaMobileMaintenanceSelect3 As ReadWriteCommand
	Private eaMobileMaintenanceSelect3 As IDataReader

	''' <summary>
	''' The statement mode of the row being processed; sMode64 holds it while code switches the mode
	''' temporarily.
	''' </summary>
	Private Gx_mode As System.Data.StatementType
	Private sMode64 As System.Data.StatementType

	''' <summary>
	''' 1 when the last scan step found a row and 0 otherwise; after a full load it tells whether
	''' anything was added.
	''' </summary>
	Private RcdFound64 As Short
	Private scmdbuf As String
	Private recordCount As Integer
	''' <summary>
	''' True while the row being processed is a deletion.
	''' </summary>
	Private _Gxremove As Boolean
	Private IsModified As Short
	Private m_WhereString As String

	#End Region

	#Region " Select Methods "

	''' <summary>
	''' Shared by every Scan method and by ScanNext and ScanEnd, so only one scan can be open at a
	''' time.
	''' </summary>
	Private cmeaMobileMaintenanceSelect6 As ReadWriteCommand
	Private eaMobileMaintenanceSelect6 As IDataReader

	#End Region

	''' <summary>
	''' Passed to Updating and Updated handlers. The adapter keeps its own reference to the row, so
	''' assigning Row in a handler does not change what gets written, but editing the row's columns
	''' does.
	''' </summary>
	Public Class eaMobileMaintenanceEventArgs
		Inherits EventArgs

		Private m_statementType As System.Data.StatementType
		Private m_dataRow As eaMobileMaintenanceDataSet.eaMobileMaintenanceRow

		Public sub New(ByVal row As eaMobileMaintenanceDataSet.eaMobileMaintenanceRow, ByVal statementType As System.Data.StatementType)
			Me.m_dataRow = row
			Me.m_statementType = statementType
		End Sub

		Public ReadOnly Property StatementType As System.Data.StatementType
			Get
				return Me.m_statementType
			End Get
		End Property

		Public Property Row As eaMobileMaintenanceDataSet.eaMobileMaintenanceRow
			Get
				Return Me.m_dataRow
			End Get
			Set
				Me.m_dataRow = Value
			End Set
		End Property
	End Class

	#Region " Exception Definitions "

	''' <summary>
	''' Thrown by the key Fill overload when no row has the requested MobileMaintenanceID.
	''' </summary>
	<Serializable()> Public Class eaMobileMaintenanceNotFoundException
		Inherits Deklarit.DataNotFoundException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		''' <summary>
		''' Lets the Serializable exception be rebuilt from serialized data, passing the info and
		''' context to the base class.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown after a foreign-key error when the row's ConditionID has no eaCondition row.
	''' </summary>
	<Serializable()> Public Class eaConditionForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown after a foreign-key error when ConditionID exists but ContactID has no xContacts row.
	''' </summary>
	<Serializable()> Public Class xContactsForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Shares its name with the base class it derives from, so the unqualified name inside this
	''' adapter means this nested type. It is thrown when both parent rows are found after a
	''' foreign-key error.
	''' </summary>
	<Serializable()> Public Class ForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown by the concurrency check when the command reports the stored row as locked.
	''' </summary>
	<Serializable()> Public Class eaMobileMaintenanceDataLockedException
		Inherits Deklarit.DataLockedException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when the stored row is gone or differs from the values the DataSet loaded.
	''' </summary>
	<Serializable()> Public Class eaMobileMaintenanceDataChangedException
		Inherits Deklarit.DataChangedException

		Public Sub New()
			MyBase.New()
		End Sub

		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub

		Public Sub New(ByVal message As String, ByVal inner As System.Exception)
			MyBase.New(message, inner)
		End Sub

		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	#End Region

	''' <summary>
	''' The handler signature shared by the Updating and Updated events, whose sender is the
	''' adapter.
	''' </summary>
	Public Delegate Sub eaMobileMaintenanceUpdateEventHandler(ByVal sender As Object, ByVal e As eaMobileMaintenanceDataAdapter.eaMobileMaintenanceEventArgs)

End Class
