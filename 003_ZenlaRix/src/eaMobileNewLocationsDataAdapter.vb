' Reads and writes rows of the eaMobileNewLocations SQL Server table through a typed
' eaMobileNewLocationsDataSet, serving both IDataAdapter and IeaMobileNewLocationsDataAdapter.
' Each call that reads or writes data first runs InitializeMembers to build a fresh DataStore,
' then takes a connection bound to the current transaction, and ends by disposing the DataStore in
' Cleanup. Between those steps the work runs through shared member fields: the current row, the
' open select command and reader, the found flag and the statement mode. Reads go through the Scan
' and Load helpers, which page with TOP or ROW_NUMBER and append rows to the set. Update walks the
' changed rows inside one transaction and hands each to the insert, update or delete routine,
' which checks concurrency and raises the Updating and Updated events around its SQL.
Option Strict Off
Option Explicit On

Imports Deklarit.Utils
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.Threading

Imports Deklarit.Data

''' <summary>
''' Calls on one instance share member fields such as the current row, the open reader and the found
''' flag, so two calls overlapping on the same instance would overwrite each other's state.
''' </summary>
Public Class eaMobileNewLocationsDataAdapter
	Implements System.Data.IDataAdapter , IeaMobileNewLocationsDataAdapter

	' Member variables
	' ********************************************
	Private eaMobileNewLocationsSet As eaMobileNewLocationsDataSet
	''' <summary>
	''' Passed to every GetReadWriteConnection call. If it is still Nothing when Initialize runs, it
	''' is filled from the thread's named transaction slot.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction

	''' <summary>
	''' The row that the scan, load, insert, update and delete steps read parameters from and write
	''' fetched columns into. Each of those steps replaces it as it moves from row to row.
	''' </summary>
	Private roweaMobileNewLocations As eaMobileNewLocationsDataSet.eaMobileNewLocationsRow
	''' <summary>
	''' Stays Nothing until GetFillParameters creates it. Once it is set, Fill with a typed set
	''' loads only the single record whose ID is held in its first parameter's Value.
	''' </summary>
	Private fillDataParameters As DbParameter()

	''' <summary>
	''' The column order here fixes the reader ordinals that ScanLoadEamobilenewlocations reads: 0
	''' is the ID, 1 is the code and 2 is the SiteID.
	''' </summary>
	Private ReadOnly m_SelectString55 As String = "TM1.[MobileNewLocationID], TM1.[MobileNewLocationCode], TM1.[SiteID]"

	' Constructor and Initialization
	' ********************************************
	Public Sub New()
	End Sub

	''' <summary>
	''' Resets all per-call state and builds a new DataStore. Every public read, count or update
	''' path calls this before touching the connection, because Cleanup disposes the previous
	''' DataStore.
	''' </summary>
	Private Sub InitializeMembers()
		eaMobileNewLocationsSet = New eaMobileNewLocationsDataSet
		Initialize()
		' The DataStore uses the SQL Server 2005 handler with the SqlClient provider, the
		' configured connection string and the named transaction slot, so it can join a
		' transaction already stored on this thread.
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", _
				 Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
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
	''' Always reports Passthrough, and the setter discards any value, because this adapter maps
	''' columns itself instead of through table mappings.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' Always reports Ignore, and the setter discards any value.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' Returns a new empty collection on every read, so any mapping a caller adds is not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New DataTableMappingCollection
		End Get
	End Property

	''' <summary>
	''' Reads no schema from the database and ignores schemaType. It only returns the tables the
	''' passed set already holds, copied into a new array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, _
		ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() _
		Implements System.Data.IDataAdapter.FillSchema
		Dim tables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(tables, 0)
		Return tables
	End Function

	' Fill methods
	' ********************************************
	Public Overridable Function Fill(ByVal dataSet As eaMobileNewLocationsDataSet, _
		ByVal dataRecord As IDataRecord) As Integer
		' Takes the MobileNewLocationID column from the record and loads that one row. The key
		' Fill throws eaMobileNewLocationsNotFoundException when no row matches.
		Return Fill(dataSet, CType(dataRecord("MobileNewLocationID"), Long))
	End Function

	Public Overridable Function Fill(ByVal dataSet As eaMobileNewLocationsDataSet, _
		ByVal dataRecord As DataRow) As Integer
		' Same as the IDataRecord overload, but the key comes from a DataRow's MobileNewLocationID
		' column.
		Return Fill(dataSet, CType(dataRecord("MobileNewLocationID"), Long))
	End Function

	Public Overridable Function Fill(ByVal dataSet As eaMobileNewLocationsDataSet, _
		ByVal mobileNewLocationID As Long) As Integer Implements IeaMobileNewLocationsDataAdapter.Fill
		' A missing row is an error on this path, unlike FillByMobileNewLocationID, which returns
		' False for a missing row.
		If Not FillByMobileNewLocationID(dataSet, mobileNewLocationID) Then
			Throw New eaMobileNewLocationsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("eaMobileNewLocations")))
		Else
			Return 0
		End If

	End Function

	Public Overridable Function Fill(ByVal dataSet As eaMobileNewLocationsDataSet) As Integer Implements IeaMobileNewLocationsDataAdapter.Fill
		' When GetFillParameters has been called, the caller's parameter Value is parsed as a Long
		' and only that record is loaded. The result of the inner Fill is discarded and 0 is
		' returned.
		If Not (fillDataParameters Is Nothing) Then
			Fill(dataSet, Long.Parse(fillDataParameters(0).Value.ToString))
		Else
			Try
				' Perform initialization
				InitializeMembers()
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				eaMobileNewLocationsSet = dataSet

				' startRow 0 with maxRows -1 loads every row of the table, ordered by
				' MobileNewLocationID.
				LoadChildEamobilenewlocations(0, -1)
				' Marks the loaded rows Unchanged, so a later Update does not send them back as
				' inserts.
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
		End If

		Return 0
	End Function

	''' <summary>
	''' Returns True when a row with the given ID was loaded and False otherwise. The result comes
	''' from RcdFound55, which LoadDataEamobilenewlocations leaves at 1 once at least one row was
	''' added.
	''' </summary>
	Public Overridable Function FillByMobileNewLocationID(ByVal dataSet As eaMobileNewLocationsDataSet, _
		ByVal mobileNewLocationID As Long) As Boolean Implements IeaMobileNewLocationsDataAdapter.FillByMobileNewLocationID
		' Perform initialization
		InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		eaMobileNewLocationsSet = dataSet
		' This row is created but not yet added to the table. It only carries the key that
		' ScanByMobileNewLocationID binds; if a match is found, the same row object is overwritten
		' with the fetched columns and then added.
		roweaMobileNewLocations = eaMobileNewLocationsSet.eaMobileNewLocations.NeweaMobileNewLocationsRow()
		roweaMobileNewLocations.MobileNewLocationID = mobileNewLocationID
		Try
			LoadByMobileNewLocationID(0, -1)
			dataSet.AcceptChanges()

		Finally
			Cleanup()
		End Try

		If (RcdFound55 = 0) Then
			Return False
		Else
			Return True
		End If

	End Function

	''' <summary>
	''' Loads every row with the given SiteID and always returns 0, whatever the number of rows
	''' loaded.
	''' </summary>
	Public Overridable Function FillBySiteID(ByVal dataSet As eaMobileNewLocationsDataSet, _
		ByVal siteID As Long) As Integer Implements IeaMobileNewLocationsDataAdapter.FillBySiteID
		' Perform initialization
		InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		eaMobileNewLocationsSet = dataSet
		roweaMobileNewLocations = eaMobileNewLocationsSet.eaMobileNewLocations.NeweaMobileNewLocationsRow()
		' As in the ID lookup, the new row only carries the SiteID that ScanBySiteID binds as its
		' parameter.
		roweaMobileNewLocations.SiteID = siteID
		Try
			LoadBySiteID(0, -1)
			dataSet.AcceptChanges()

		Finally
			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Pages through the rows for one SiteID. For example, startRow 20 with maxRows 10 loads rows
	''' 21 to 30 in MobileNewLocationID order, and startRow 0 with maxRows 10 uses TOP 10.
	''' </summary>
	Public Overridable Function FillPageBySiteID(ByVal dataSet As eaMobileNewLocationsDataSet, _
		ByVal siteID As Long, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer _
		Implements IeaMobileNewLocationsDataAdapter.FillPageBySiteID
		' Perform initialization
		InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		eaMobileNewLocationsSet = dataSet
		roweaMobileNewLocations = eaMobileNewLocationsSet.eaMobileNewLocations.NeweaMobileNewLocationsRow()
		roweaMobileNewLocations.SiteID = siteID
		Try
			LoadBySiteID(startRow, maxRows)
			dataSet.AcceptChanges()

		Finally
			Cleanup()
		End Try
		Return 0

	End Function

	''' <summary>
	''' Opens its own DataStore for the count and disposes it in Finally, even when the query
	''' throws.
	''' </summary>
	Public Overridable Function GetRecordCountBySiteID(ByVal siteID As Long) As Integer _
		Implements IeaMobileNewLocationsDataAdapter.GetRecordCountBySiteID
		Try
			InitializeMembers()
			Return GetInternalRecordCountBySiteID(siteID)
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountBySiteID(ByVal siteID As Long) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' Reads with NOLOCK, so the count can include rows that other transactions have not
		' committed.
		cmeaMobileNewLocationsSelect1 = connDefault.GetCommand("SELECT COUNT(*) " & _
			"FROM [eaMobileNewLocations] WITH (NOLOCK) WHERE [SiteID] = @SiteID ", _
			False)

		' The parameter is added only when the command has none yet, so a command that already
		' carries it is not given a second one.
		If cmeaMobileNewLocationsSelect1.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileNewLocationsSelect1.IDbCommand.Parameters.Add( _
				dsDefault.GetDbParameter("@SiteID", DbType.Int64))
		End If
		cmeaMobileNewLocationsSelect1.SetParameter(0, siteID)
		eaMobileNewLocationsSelect1 = cmeaMobileNewLocationsSelect1.FetchData()

		' A NULL first column is counted as 0.
		If eaMobileNewLocationsSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = eaMobileNewLocationsSelect1.GetInt32(0)
		End If
		eaMobileNewLocationsSelect1.Close()
		Return recordCount
	End Function

	Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer _
		Implements IeaMobileNewLocationsDataAdapter.Fill, IDataAdapter.Fill
		' A DataSet of another type is filled through a new typed set that is then merged into
		' it. The typed set passes through directly.
		eaMobileNewLocationsSet = TryCast(dataSet, eaMobileNewLocationsDataSet)
		If Not (eaMobileNewLocationsSet Is Nothing) Then
			Return Fill(eaMobileNewLocationsSet)
		Else
			eaMobileNewLocationsSet = New eaMobileNewLocationsDataSet
			Call Fill(eaMobileNewLocationsSet)
			' The typed set was filled through the typed Fill path above, and its rows are then
			' merged into the caller's untyped set.
			dataSet.Merge(eaMobileNewLocationsSet)
			Return 0
		End If
	End Function

	''' <summary>
	''' Same paging rules as FillPageBySiteID, but over the whole table with no filter.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As eaMobileNewLocationsDataSet, _
		ByVal startRow As Integer, ByVal maxRows As Integer) As Integer _
		Implements IeaMobileNewLocationsDataAdapter.FillPage
		' Perform initialization
		InitializeMembers()
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		eaMobileNewLocationsSet = dataSet
		Try
			LoadChildEamobilenewlocations(startRow, maxRows)
			dataSet.AcceptChanges()

		Finally
			Cleanup()
		End Try
		Return 0

	End Function

	Public Overridable Function GetRecordCount() As Integer Implements IeaMobileNewLocationsDataAdapter.GetRecordCount
		Try
			InitializeMembers()
			Return GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
	End Function

	''' <summary>
	''' Counts every row in the table with NOLOCK, using the same NULL-to-zero rule as the SiteID
	''' count.
	''' </summary>
	Private Function GetInternalRecordCount() As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmeaMobileNewLocationsSelect2 = connDefault.GetCommand("SELECT COUNT(*) " & _
			"FROM [eaMobileNewLocations] WITH (NOLOCK) ", False)
		eaMobileNewLocationsSelect2 = cmeaMobileNewLocationsSelect2.FetchData()

		If eaMobileNewLocationsSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = eaMobileNewLocationsSelect2.GetInt32(0)
		End If
		eaMobileNewLocationsSelect2.Close()
		Return recordCount
	End Function

	''' <summary>
	''' Creates a single Int64 parameter named MobileNewLocationID on the first call and returns the
	''' same array on later calls. A Value the caller sets on it is what the typed Fill later reads
	''' as the key.
	''' </summary>
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim MobileNewLocationIDpFill As DbParameter
			MobileNewLocationIDpFill = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
			MobileNewLocationIDpFill.ParameterName = "MobileNewLocationID"
			MobileNewLocationIDpFill.DbType = DbType.Int64
			ReDim fillDataParameters(0)
			fillDataParameters(0) = MobileNewLocationIDpFill
		End If

		Return fillDataParameters

	End Function

	' Update methods
	'*******************************************
	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer _
		Implements IeaMobileNewLocationsDataAdapter.Update, IDataAdapter.Update
		' CType throws InvalidCastException for a DataSet of another type. A Nothing argument
		' passes the cast and is rejected further down.
		Dim typedSet As eaMobileNewLocationsDataSet = CType(dataSet, eaMobileNewLocationsDataSet)
		InitializeMembers()
		eaMobileNewLocationsSet = typedSet
		' The connection is opened before the null check, so the Nothing branch still has to call
		' Cleanup itself.
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If Not (eaMobileNewLocationsSet Is Nothing) Then
			Try
				' All changed rows are written in one transaction, so a failure on any row undoes
				' the rows written before it.
				connDefault.BeginTransaction()
				Dim eaMobileNewLocationsInstance As eaMobileNewLocationsDataSet.eaMobileNewLocationsRow
				For Each eaMobileNewLocationsInstance In eaMobileNewLocationsSet.eaMobileNewLocations
					roweaMobileNewLocations = eaMobileNewLocationsInstance
					' Rows the helper does not report as changed are skipped without any SQL.
					If Deklarit.Data.Helpers.IsRowChanged(roweaMobileNewLocations) Then
						ReadRowEamobilenewlocations()
						' Added rows are inserted, Deleted rows are removed, and any other changed
						' row is updated.
						If roweaMobileNewLocations.RowState = DataRowState.Added Then
							InsertEamobilenewlocations()
						ElseIf _Gxremove Then
							Delete()
						Else
							UpdateEamobilenewlocations()
						End If
					End If

				Next
				connDefault.Commit()
				' AcceptChanges runs only after the commit succeeds. On failure the rows keep
				' their pending states, so the same set can be submitted again.
				dataSet.AcceptChanges()
			Catch ex As Exception
				' The transaction is rolled back and the exception is rethrown, so the caller
				' still sees the original error type.
				connDefault.Rollback()
				Throw ex
			Finally
				Cleanup()
			End Try
			Return 0
		Else
			Cleanup()
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If
	End Function

	Private Sub LoadRowEamobilenewlocations()
		AddRowEamobilenewlocations()
	End Sub

	''' <summary>
	''' Records the original code and SiteID for the optimistic concurrency check. An Added row has
	''' no Original version, so its current values are used instead.
	''' </summary>
	Private Sub ReadRowEamobilenewlocations()
		Gx_mode = Deklarit.Utils.Mode.FromRowState(roweaMobileNewLocations.RowState)
		If Not roweaMobileNewLocations.RowState = DataRowState.Added Then
			m__MobileNewLocationCodeOriginal = roweaMobileNewLocations("MobileNewLocationCode", DataRowVersion.Original)
			m__SiteIDOriginal = roweaMobileNewLocations("SiteID", DataRowVersion.Original)
		Else
			m__MobileNewLocationCodeOriginal = roweaMobileNewLocations("MobileNewLocationCode")
			m__SiteIDOriginal = roweaMobileNewLocations("SiteID")
		End If
		' The mode chosen here later sends this row to Delete instead of
		' UpdateEamobilenewlocations.
		_Gxremove = (roweaMobileNewLocations.RowState = DataRowState.Deleted)

		If _Gxremove Then
			' The current values of a Deleted DataRow cannot be read, so the row is replaced by
			' the result of CloneOriginalDataRow before Delete reads its MobileNewLocationID.
			roweaMobileNewLocations = Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(roweaMobileNewLocations)
		End If
	End Sub


	''' <summary>
	''' Runs after a statement has reported a foreign-key error. If no eaSite row has the SiteID, it
	''' throws eaSiteForeignKeyNotFoundException; otherwise it throws the nested
	''' ForeignKeyNotFoundException. In both cases the method ends with an exception.
	''' </summary>
	Private Sub CheckIntegrityErrorsEamobilenewlocations()
		Dim tableReader As IDataReader
		Dim cmd As ReadWriteCommand
		cmd = connDefault.GetCommand("SELECT [SiteID] " & _
			"FROM [eaSite] WITH (NOLOCK) WHERE [SiteID] = @SiteID ", False)

		If cmd.IDbCommand.Parameters.Count = 0 Then
			cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SiteID", DbType.Int64))
		End If
		cmd.SetParameter(0, roweaMobileNewLocations("SiteID"))

		tableReader = cmd.FetchData()
		If Not cmd.HasMoreRows Then
			tableReader.Close()
			Throw New eaSiteForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("eaSite")))
		End If
		tableReader.Close()

		' The unqualified name here resolves to the nested ForeignKeyNotFoundException declared in
		' this class, not to the Deklarit type of the same name.
		Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
	End Sub


	''' <summary>
	''' Reloads the current row by its ID and sets RcdFound55 to 1 or 0. The mode is saved and
	''' restored around the Select assignment, so Gx_mode is the same afterwards.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim eaMobileNewLocationsSelect3 As IDataReader
		Dim cmeaMobileNewLocationsSelectByMobileNewLocationID As ReadWriteCommand
		cmeaMobileNewLocationsSelectByMobileNewLocationID = connDefault.GetCommand("SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] " & _
			"FROM [eaMobileNewLocations] WITH (NOLOCK) " & _
			"WHERE [MobileNewLocationID] = @MobileNewLocationID ", False)

		If cmeaMobileNewLocationsSelectByMobileNewLocationID.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileNewLocationsSelectByMobileNewLocationID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewLocationID", DbType.Int64))
		End If
		cmeaMobileNewLocationsSelectByMobileNewLocationID.SetParameter(0, roweaMobileNewLocations("MobileNewLocationID"))
		eaMobileNewLocationsSelect3 = cmeaMobileNewLocationsSelectByMobileNewLocationID.FetchData()

		If (cmeaMobileNewLocationsSelectByMobileNewLocationID.HasMoreRows) Then
			RcdFound55 = 1
			roweaMobileNewLocations("MobileNewLocationID") = dsDefault.Db.GetInt64(eaMobileNewLocationsSelect3, 0) 'int64
			roweaMobileNewLocations("MobileNewLocationCode") = dsDefault.Db.GetString(eaMobileNewLocationsSelect3, 1) 'string
			roweaMobileNewLocations("SiteID") = dsDefault.Db.GetInt64(eaMobileNewLocationsSelect3, 2) 'int64
			sMode55 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode55

		Else
			RcdFound55 = 0
		End If
		eaMobileNewLocationsSelect3.Close()
	End Sub

	''' <summary>
	''' For any mode other than Insert, this re-reads the row with UPDLOCK, so the row stays locked
	''' inside the Update transaction until commit or rollback, and then compares the row with the
	''' values saved by ReadRowEamobilenewlocations.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyEamobilenewlocations()

		If Gx_mode <> StatementType.Insert Then
			Dim tableReader As IDataReader
			Dim cmd As ReadWriteCommand
			cmd = connDefault.GetCommand("SELECT [MobileNewLocationID], [MobileNewLocationCode], [SiteID] " & _
				"FROM [eaMobileNewLocations] WITH (UPDLOCK) " & _
				"WHERE [MobileNewLocationID] = @MobileNewLocationID ", False)

			If cmd.IDbCommand.Parameters.Count = 0 Then
				cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewLocationID", DbType.Int64))
			End If
			cmd.SetParameter(0, roweaMobileNewLocations("MobileNewLocationID"))

			tableReader = cmd.FetchData()
			' A lock that another session holds surfaces as
			' eaMobileNewLocationsDataLockedException rather than as a changed-data error.
			If cmd.Locked Then
				tableReader.Close()
				Throw New eaMobileNewLocationsDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("eaMobileNewLocations")))
			End If

			' A missing row, or a difference in either column, counts as a change. For example, an
			' original code of A against a stored code of B throws
			' eaMobileNewLocationsDataChangedException. OrElse keeps the reader from being read
			' when no row came back.
			If Not (cmd.HasMoreRows) OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(m__MobileNewLocationCodeOriginal, dsDefault.Db.GetString(tableReader, 1)) OrElse Not m__SiteIDOriginal.Equals(dsDefault.Db.GetInt64(tableReader, 2)) Then
				tableReader.Close()
				Throw New eaMobileNewLocationsDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("eaMobileNewLocations")))
			End If

			tableReader.Close()
		End If
	End Sub

	''' <summary>
	''' Raises Updating, inserts the code and SiteID, writes the identity the database generates
	''' back into the row's MobileNewLocationID, and then raises Updated.
	''' </summary>
	Private Sub InsertEamobilenewlocations()
		Dim cmeaMobileNewLocationsInsert As ReadWriteCommand
		' The check body only runs when Gx_mode is not Insert.
		CheckOptimisticConcurrencyEamobilenewlocations()
		AfterConfirmEamobilenewlocations()
		Dim tableReader As IDataReader
		' The identity value is returned by the same batch, so no second round trip is needed to
		' learn the new key.
		cmeaMobileNewLocationsInsert = connDefault.GetCommand("INSERT INTO [eaMobileNewLocations] (" & _
			"[MobileNewLocationCode], " & _
			"[SiteID]) VALUES (@MobileNewLocationCode, @SiteID); SELECT SCOPE_IDENTITY()", False)

		If cmeaMobileNewLocationsInsert.IDbCommand.Parameters.Count = 0 Then
			' The code parameter is declared with a size of 50 characters.
			cmeaMobileNewLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewLocationCode", DbType.String, 50))
			cmeaMobileNewLocationsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SiteID", DbType.Int64))
		End If

		' ForeignKey and DuplicateKey are added to the mask because the ForeignKeyError and DupKey flags on
		' this command are read after the statement runs.
		cmeaMobileNewLocationsInsert.ErrorMask = cmeaMobileNewLocationsInsert.ErrorMask Or ErrorMask.ForeignKey
		cmeaMobileNewLocationsInsert.ErrorMask = cmeaMobileNewLocationsInsert.ErrorMask Or ErrorMask.DuplicateKey

		cmeaMobileNewLocationsInsert.SetParameter(0, roweaMobileNewLocations("MobileNewLocationCode"))
		cmeaMobileNewLocationsInsert.SetParameter(1, roweaMobileNewLocations("SiteID"))

		tableReader = cmeaMobileNewLocationsInsert.FetchData()
		If Not cmeaMobileNewLocationsInsert.ForeignKeyError AndAlso Not cmeaMobileNewLocationsInsert.DupKey Then
			' SCOPE_IDENTITY returns a numeric value that the reader gives back as a Decimal, so
			' it is converted to Int64 before it is stored. It is read only when neither error
			' flag is set.
			roweaMobileNewLocations.MobileNewLocationID = System.Convert.ToInt64(tableReader.GetDecimal(0)) 'int64
		End If
		tableReader.Close()

		' A duplicate key turns into a ConstraintException that names the table.
		If cmeaMobileNewLocationsInsert.DupKey Then
			Throw New ConstraintException(String.Format(CultureInfo.InvariantCulture, "Duplicate key in {0}.", resourceManagerTables.GetString("eaMobileNewLocations")))
		End If

		If cmeaMobileNewLocationsInsert.ForeignKeyError Then
			' This call always throws, so the Updated event below is not raised for a row that
			' failed its foreign key.
			CheckIntegrityErrorsEamobilenewlocations()
		End If
		' Handlers receive the row with its new identity already filled in.
		OneaMobileNewLocationsUpdated(New eaMobileNewLocationsEventArgs(roweaMobileNewLocations, StatementType.Insert))

		EndLevelEamobilenewlocations()
	End Sub

	''' <summary>
	''' Updates both data columns by ID after the concurrency check. Only a foreign-key error is
	''' added to the mask here; duplicate keys are not checked on this path.
	''' </summary>
	Private Sub UpdateEamobilenewlocations()
		CheckOptimisticConcurrencyEamobilenewlocations()
		AfterConfirmEamobilenewlocations()
		Dim cmeaMobileNewLocationsUpdate As ReadWriteCommand
		cmeaMobileNewLocationsUpdate = connDefault.GetCommand("UPDATE [eaMobileNewLocations] SET " & _
			"[MobileNewLocationCode]=@MobileNewLocationCode, " & _
			"[SiteID]=@SiteID  " & _
			"WHERE [MobileNewLocationID] = @MobileNewLocationID", False)

		If cmeaMobileNewLocationsUpdate.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileNewLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewLocationCode", DbType.String, 50))
			cmeaMobileNewLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SiteID", DbType.Int64))
			cmeaMobileNewLocationsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewLocationID", DbType.Int64))
		End If
		cmeaMobileNewLocationsUpdate.ErrorMask = cmeaMobileNewLocationsUpdate.ErrorMask Or ErrorMask.ForeignKey
		cmeaMobileNewLocationsUpdate.SetParameter(0, roweaMobileNewLocations("MobileNewLocationCode"))
		cmeaMobileNewLocationsUpdate.SetParameter(1, roweaMobileNewLocations("SiteID"))
		cmeaMobileNewLocationsUpdate.SetParameter(2, roweaMobileNewLocations("MobileNewLocationID"))
		' No reader is needed because the UPDATE returns no result set.
		cmeaMobileNewLocationsUpdate.ExecuteStmt()

		If cmeaMobileNewLocationsUpdate.ForeignKeyError Then
			CheckIntegrityErrorsEamobilenewlocations()
		End If
		OneaMobileNewLocationsUpdated(New eaMobileNewLocationsEventArgs(roweaMobileNewLocations, StatementType.Update))

		EndLevelEamobilenewlocations()
	End Sub

	''' <summary>
	''' Deletes by ID after the concurrency check and the Updating event. A foreign-key error from
	''' the DELETE throws the nested ForeignKeyNotFoundException.
	''' </summary>
	Private Sub Delete()
		Gx_mode = StatementType.Delete
		Dim cmeaMobileNewLocationsDelete As ReadWriteCommand

		CheckOptimisticConcurrencyEamobilenewlocations()
		AfterConfirmEamobilenewlocations()
		cmeaMobileNewLocationsDelete = connDefault.GetCommand("DELETE FROM [eaMobileNewLocations] " & _
			" WHERE [MobileNewLocationID] = @MobileNewLocationID", False)

		If cmeaMobileNewLocationsDelete.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileNewLocationsDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewLocationID", DbType.Int64))
		End If
		cmeaMobileNewLocationsDelete.ErrorMask = cmeaMobileNewLocationsDelete.ErrorMask Or ErrorMask.ForeignKey
		cmeaMobileNewLocationsDelete.SetParameter(0, roweaMobileNewLocations("MobileNewLocationID"))
		cmeaMobileNewLocationsDelete.ExecuteStmt()
		If cmeaMobileNewLocationsDelete.ForeignKeyError Then
			Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
		End If
		OneaMobileNewLocationsUpdated(New eaMobileNewLocationsEventArgs(roweaMobileNewLocations, StatementType.Delete))

		' Delete is called on the current row after the Updated event has been raised.
		roweaMobileNewLocations.Delete()
		' Gx_mode is saved and restored around EndLevelEamobilenewlocations, so it is the same
		' after this call as before it.
		sMode55 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelEamobilenewlocations()
		Gx_mode = sMode55
	End Sub

	''' <summary>
	''' Only clears IsModified.
	''' </summary>
	Private Sub EndLevelEamobilenewlocations()
		IsModified = 0
	End Sub

	''' <summary>
	''' Builds one of three queries. maxRows below 0 fetches every match; startRow 0 uses TOP
	''' maxRows; any other start uses ROW_NUMBER. For example, startRow 5 with maxRows 5 keeps
	''' DK_PAGENUM 6 to 10. All three order by MobileNewLocationID.
	''' </summary>
	Private Sub ScanByMobileNewLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)
		' Construct the Where string and set the value of each parameter
		m_WhereString = " WHERE TM1.[MobileNewLocationID] = @MobileNewLocationID"
		If maxRows >= 0 Then
			If startRow = 0 Then
				' maxRows 0 with startRow 0 gives TOP 0, which returns no rows.
				scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString55 + "  FROM [eaMobileNewLocations] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileNewLocationID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString55 + ", ROW_NUMBER() OVER " + " ( " + " ORDER BY TM1.[MobileNewLocationID] ) AS DK_PAGENUM  " + " FROM [eaMobileNewLocations] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
			End If
		Else
			scmdbuf = "SELECT " + m_SelectString55 + " FROM [eaMobileNewLocations] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileNewLocationID] "
		End If

		cmeaMobileNewLocationsSelect5 = connDefault.GetCommand(scmdbuf, False)

		If cmeaMobileNewLocationsSelect5.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileNewLocationsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewLocationID", DbType.Int64))
		End If
		' The ID comes from the current row that FillByMobileNewLocationID prepared.
		cmeaMobileNewLocationsSelect5.SetParameter(0, roweaMobileNewLocations("MobileNewLocationID"))

		eaMobileNewLocationsSelect5 = cmeaMobileNewLocationsSelect5.FetchData()

		' The found flag is cleared before the first row is loaded, so an empty result leaves it
		' at 0.
		RcdFound55 = 0
		ScanLoadEamobilenewlocations()

		LoadDataEamobilenewlocations(maxRows)
	End Sub

	''' <summary>
	''' Same query shapes as ScanByMobileNewLocationID, filtered on SiteID and bound from the
	''' current row's SiteID.
	''' </summary>
	Private Sub ScanBySiteID(ByVal startRow As Integer, ByVal maxRows As Integer)
		' Construct the Where string and set the value of each parameter
		m_WhereString = " WHERE TM1.[SiteID] = @SiteID"
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString55 + "  FROM [eaMobileNewLocations] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileNewLocationID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString55 + ", ROW_NUMBER() OVER " + " ( " + " ORDER BY TM1.[MobileNewLocationID] ) AS DK_PAGENUM  " + " FROM [eaMobileNewLocations] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
			End If
		Else
			scmdbuf = "SELECT " + m_SelectString55 + " FROM [eaMobileNewLocations] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileNewLocationID] "
		End If

		cmeaMobileNewLocationsSelect5 = connDefault.GetCommand(scmdbuf, False)

		If cmeaMobileNewLocationsSelect5.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileNewLocationsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SiteID", DbType.Int64))
		End If
		cmeaMobileNewLocationsSelect5.SetParameter(0, roweaMobileNewLocations("SiteID"))

		eaMobileNewLocationsSelect5 = cmeaMobileNewLocationsSelect5.FetchData()

		RcdFound55 = 0
		ScanLoadEamobilenewlocations()

		LoadDataEamobilenewlocations(maxRows)
	End Sub

	''' <summary>
	''' Same query shapes with an empty WHERE clause, so no parameter is bound and the whole table
	''' is scanned.
	''' </summary>
	Private Sub ScanStartEamobilenewlocations(ByVal startRow As Integer, ByVal maxRows As Integer)
		' Construct the Where string and set the value of each parameter
		m_WhereString = ""
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString55 + "  FROM [eaMobileNewLocations] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileNewLocationID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString55 + ", ROW_NUMBER() OVER " + " ( " + " ORDER BY TM1.[MobileNewLocationID] ) AS DK_PAGENUM  " + " FROM [eaMobileNewLocations] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
			End If
		Else
			scmdbuf = "SELECT " + m_SelectString55 + " FROM [eaMobileNewLocations] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileNewLocationID] "
		End If

		cmeaMobileNewLocationsSelect5 = connDefault.GetCommand(scmdbuf, False)

		eaMobileNewLocationsSelect5 = cmeaMobileNewLocationsSelect5.FetchData()

		RcdFound55 = 0
		ScanLoadEamobilenewlocations()

		LoadDataEamobilenewlocations(maxRows)
	End Sub

	''' <summary>
	''' Advances the shared reader and records whether a row was read in HasMoreRows, which
	''' ScanLoadEamobilenewlocations then checks.
	''' </summary>
	Private Sub ScanNextEamobilenewlocations()
		cmeaMobileNewLocationsSelect5.HasMoreRows = eaMobileNewLocationsSelect5.Read()
		RcdFound55 = 0
		ScanLoadEamobilenewlocations()
	End Sub

	''' <summary>
	''' Copies the reader's current row into the current DataRow and sets RcdFound55 to 1. It does
	''' nothing when the reader has no row.
	''' </summary>
	Private Sub ScanLoadEamobilenewlocations()
		Gx_mode = StatementType.Select
		If (cmeaMobileNewLocationsSelect5.HasMoreRows) Then
			RcdFound55 = 1

			roweaMobileNewLocations("MobileNewLocationID") = dsDefault.Db.GetInt64(eaMobileNewLocationsSelect5, 0) 'int64
			roweaMobileNewLocations("MobileNewLocationCode") = dsDefault.Db.GetString(eaMobileNewLocationsSelect5, 1) 'string
			roweaMobileNewLocations("SiteID") = dsDefault.Db.GetInt64(eaMobileNewLocationsSelect5, 2) 'int64
		End If
	End Sub

	Private Sub ScanEndEamobilenewlocations()
		eaMobileNewLocationsSelect5.Close()
	End Sub


	Private Sub AfterConfirmEamobilenewlocations()
		OneaMobileNewLocationsUpdating(New eaMobileNewLocationsEventArgs(roweaMobileNewLocations, Gx_mode))
	End Sub

	Private Sub CreateNewRowEamobilenewlocations()
		roweaMobileNewLocations = eaMobileNewLocationsSet.eaMobileNewLocations.NeweaMobileNewLocationsRow()
	End Sub

	''' <summary>
	''' A fresh row is made first because ScanStartEamobilenewlocations binds no key and
	''' ScanLoadEamobilenewlocations needs a row to write into.
	''' </summary>
	Private Sub LoadChildEamobilenewlocations(ByVal startRow As Integer, ByVal maxRows As Integer)
		CreateNewRowEamobilenewlocations()
		' BeginLoadData suspends constraint checks while rows are added, so the set's earlier
		' EnforceConstraints value is saved and put back afterwards.
		Dim lastEnforceState As Boolean = eaMobileNewLocationsSet.EnforceConstraints
		eaMobileNewLocationsSet.eaMobileNewLocations.BeginLoadData()

		ScanStartEamobilenewlocations(startRow, maxRows)

		eaMobileNewLocationsSet.eaMobileNewLocations.EndLoadData()
		eaMobileNewLocationsSet.EnforceConstraints = lastEnforceState
	End Sub


	''' <summary>
	''' For example, with 3 matching rows and maxRows -1, the counter never equals -1, so all 3 rows
	''' are added. The third ScanNextEamobilenewlocations finds no row, leaving the found flag at 0,
	''' and it is then set back to 1 because the counter is 3.
	''' </summary>
	Private Sub LoadDataEamobilenewlocations(ByVal maxRows As Integer)
		Dim counter As Integer = 0
		If (RcdFound55 <> 0) Then
			ScanLoadEamobilenewlocations()
			' Each pass adds the filled row, makes a blank row for the next one, and reads ahead.
			' The last blank row is never added.
			While (RcdFound55 <> 0 AndAlso counter <> maxRows)
				counter += 1
				LoadRowEamobilenewlocations()
				CreateNewRowEamobilenewlocations()
				ScanNextEamobilenewlocations()
			End While
		End If

		If counter > 0 Then
			RcdFound55 = 1
		End If
		ScanEndEamobilenewlocations()

		' Leaves the current row on the table's last row. When the table already held rows, this
		' can be an older row even if nothing new was loaded.
		If eaMobileNewLocationsSet.eaMobileNewLocations.Count > 0 Then
			roweaMobileNewLocations = eaMobileNewLocationsSet.eaMobileNewLocations(eaMobileNewLocationsSet.eaMobileNewLocations.Count - 1)
		End If
	End Sub


	''' <summary>
	''' Wraps ScanByMobileNewLocationID in the same load-data and constraint handling as
	''' LoadChildEamobilenewlocations.
	''' </summary>
	Private Sub LoadByMobileNewLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim lastEnforceState As Boolean = eaMobileNewLocationsSet.EnforceConstraints
		eaMobileNewLocationsSet.eaMobileNewLocations.BeginLoadData()

		ScanByMobileNewLocationID(startRow, maxRows)

		eaMobileNewLocationsSet.eaMobileNewLocations.EndLoadData()
		eaMobileNewLocationsSet.EnforceConstraints = lastEnforceState
		If eaMobileNewLocationsSet.eaMobileNewLocations.Count > 0 Then
			roweaMobileNewLocations = eaMobileNewLocationsSet.eaMobileNewLocations(eaMobileNewLocationsSet.eaMobileNewLocations.Count - 1)
		End If
	End Sub

	''' <summary>
	''' Wraps ScanBySiteID in the same load-data and constraint handling.
	''' </summary>
	Private Sub LoadBySiteID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim lastEnforceState As Boolean = eaMobileNewLocationsSet.EnforceConstraints
		eaMobileNewLocationsSet.eaMobileNewLocations.BeginLoadData()

		ScanBySiteID(startRow, maxRows)

		eaMobileNewLocationsSet.eaMobileNewLocations.EndLoadData()
		eaMobileNewLocationsSet.EnforceConstraints = lastEnforceState
		If eaMobileNewLocationsSet.eaMobileNewLocations.Count > 0 Then
			roweaMobileNewLocations = eaMobileNewLocationsSet.eaMobileNewLocations(eaMobileNewLocationsSet.eaMobileNewLocations.Count - 1)
		End If
	End Sub


	Private Sub AddRowEamobilenewlocations()
		eaMobileNewLocationsSet.eaMobileNewLocations.AddeaMobileNewLocationsRow(roweaMobileNewLocations)
	End Sub

	''' <summary>
	''' Carries the affected row and the statement type to Updating and Updated handlers. Updating
	''' receives the current Gx_mode, while Updated receives Insert, Update or Delete.
	''' </summary>
	Public Class eaMobileNewLocationsEventArgs
		Inherits EventArgs

		Private m_statementType As StatementType
		Private m_dataRow As eaMobileNewLocationsDataSet.eaMobileNewLocationsRow

		Public Sub New(ByVal row As eaMobileNewLocationsDataSet.eaMobileNewLocationsRow, _
			ByVal statementType As StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub

		Public ReadOnly Property StatementType() As StatementType
			Get
				Return m_statementType
			End Get
		End Property

		Public Property Row() As eaMobileNewLocationsDataSet.eaMobileNewLocationsRow
			Get
				Return m_dataRow
			End Get
			Set(ByVal Value As eaMobileNewLocationsDataSet.eaMobileNewLocationsRow)
				m_dataRow = Value
			End Set
		End Property
	End Class

	''' <summary>
	''' Thrown by the key Fill when no row has the requested MobileNewLocationID.
	''' </summary>
	<Serializable()>
	Public Class eaMobileNewLocationsNotFoundException
		Inherits Deklarit.DataNotFoundException

		' Required for .NET serialization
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
		''' Rebuilds the exception from serialized data.
		''' </summary>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub

	End Class
	''' <summary>
	''' Thrown when an insert or update refers to a SiteID that has no eaSite row.
	''' </summary>
	<Serializable()>
	Public Class eaSiteForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		' Required for .NET serialization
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
	''' Inside this class this nested type hides the Deklarit type of the same name for unqualified
	''' references.
	''' </summary>
	<Serializable()>
	Public Class ForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		' Required for .NET serialization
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
	''' Thrown when the UPDLOCK read finds the row locked.
	''' </summary>
	<Serializable()>
	Public Class eaMobileNewLocationsDataLockedException
		Inherits Deklarit.DataLockedException

		' Required for .NET serialization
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
	''' Thrown when the stored row is gone or differs from the values originally read.
	''' </summary>
	<Serializable()>
	Public Class eaMobileNewLocationsDataChangedException
		Inherits Deklarit.DataChangedException

		' Required for .NET serialization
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

	Public Delegate Sub eaMobileNewLocationsUpdateEventHandler(ByVal sender As Object, _
		ByVal e As eaMobileNewLocationsEventArgs)

	''' <summary>
	''' Raised after each successful insert, update or delete, while the transaction is still open.
	''' </summary>
	Public Event eaMobileNewLocationsUpdated As eaMobileNewLocationsUpdateEventHandler

	Private Sub OneaMobileNewLocationsUpdated(ByVal e As eaMobileNewLocationsEventArgs)
		' The event's hidden backing field is Nothing when no handler is attached, so nothing is
		' raised then.
		If Not (eaMobileNewLocationsUpdatedEvent Is Nothing) Then
			RaiseEvent eaMobileNewLocationsUpdated(Me, e)
		End If
	End Sub

	''' <summary>
	''' Raised before the SQL for each changed row, with the mode in effect at that point.
	''' </summary>
	Public Event eaMobileNewLocationsUpdating As eaMobileNewLocationsUpdateEventHandler


	Private Sub OneaMobileNewLocationsUpdating(ByVal e As eaMobileNewLocationsEventArgs)
		If Not (eaMobileNewLocationsUpdatingEvent Is Nothing) Then
			RaiseEvent eaMobileNewLocationsUpdating(Me, e)
		End If
	End Sub

	' Cleanup methods
	' ********************************************
	Protected Sub Cleanup()

		' Disposes the DataStore that InitializeMembers created, ending this call's use of it.
		dsDefault.Dispose()
	End Sub

	' Scalar Members and Variables
	'************************************************
	Dim connDefault As Deklarit.Data.ReadWriteConnection
	Dim resourceManager As System.Resources.ResourceManager
	Dim resourceManagerTables As System.Resources.ResourceManager

	''' <summary>
	''' Set to 1 when the last scan or lookup found a row, and 0 otherwise.
	''' FillByMobileNewLocationID turns it into its Boolean result.
	''' </summary>
	Dim RcdFound55 As Short
	Dim IsModified As Short
	Dim recordCount As Integer
	''' <summary>
	''' True while the row being written is a Deleted row.
	''' </summary>
	Dim _Gxremove As Boolean
	''' <summary>
	''' Holds the Original value from ReadRowEamobilenewlocations, or the current value for Added
	''' rows, for comparison in the concurrency check.
	''' </summary>
	Dim m__MobileNewLocationCodeOriginal As Object
	Dim m__SiteIDOriginal As Object
	Dim scmdbuf As String
	Dim m_WhereString As String
	''' <summary>
	''' The statement mode of the row being processed. It is passed to Updating handlers and decides
	''' whether the concurrency check runs.
	''' </summary>
	Dim Gx_mode As StatementType
	Dim sMode55 As StatementType
	Dim dsDefault As Deklarit.Data.DataStore

	' Command Variables for table eaMobileNewLocations
	Dim cmeaMobileNewLocationsSelect1 As ReadWriteCommand
	Dim eaMobileNewLocationsSelect1 As IDataReader
	Dim cmeaMobileNewLocationsSelect2 As ReadWriteCommand
	Dim eaMobileNewLocationsSelect2 As IDataReader
	''' <summary>
	''' The scan command and reader shared by the Scan and Load helpers. They are opened in a Scan
	''' method and closed in ScanEndEamobilenewlocations.
	''' </summary>
	Dim cmeaMobileNewLocationsSelect5 As ReadWriteCommand
	Dim eaMobileNewLocationsSelect5 As IDataReader

	''' <summary>
	''' Resets the per-call fields and loads the resource managers used for error messages and table
	''' names.
	''' </summary>
	Private Sub Initialize()

		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		RcdFound55 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		' The original-value fields start as plain objects until ReadRowEamobilenewlocations fills
		' them with column values.
		m__MobileNewLocationCodeOriginal = New Object
		m__SiteIDOriginal = New Object
		IsModified = 0
		m_WhereString = ""

		' A transaction that a caller set explicitly takes precedence. Otherwise, one stored in
		' the thread's named slot is used, so adapters on the same thread can share it.
		If (Transaction Is Nothing) Then
			Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If

	End Sub


End Class
