' Reads and writes the eaMaintenanceOccurs table on SQL Server for a typed
' eaMaintenanceOccursDataSet, and exposes the IDataAdapter members along with paging, single-key
' fill and a row count. Each public operation first calls InitializeMembers to build a fresh
' DataStore and reset state, then takes a connection tied to the current transaction, works
' through private helpers that share class fields (the current row, the open reader and the found
' flag), and disposes the store in Cleanup. Reads go from ScanStart or ScanBy to ScanLoad and
' LoadData, which copy reader columns into rows and add them to the table. Update walks the
' changed rows inside one transaction, re-checks each against the table under an update lock, then
' inserts, updates or deletes it, raising Updating before and Updated after each statement. The
' Debug configuration turns Option Strict off for the whole file.
#If CONFIG = "Debug" Then
Option Strict Off
#Else
Option Strict On
#End If
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Resources
Imports System.Globalization
Imports System.Threading
Imports System.Security.Principal
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Security
Imports System.Runtime.Serialization

''' <summary>
''' The helpers pass data to each other through fields rather than parameters, so a second operation
''' on the same instance overwrites the first one's row, reader and flags.
''' </summary>
Public Class eaMaintenanceOccursDataAdapter
	Implements  IDataAdapter, IeaMaintenanceOccursDataAdapter
	''' <summary>
	''' Working set that the helpers load into and read from; each public method points it at the
	''' caller's set, so rows land directly in the caller's table.
	''' </summary>
	Private eaMaintenanceOccursSet as eaMaintenanceOccursDataSet
	''' <summary>
	''' Transaction passed to every GetReadWriteConnection call; when it is Nothing, Initialize
	''' fills it from the thread's named data slot.
	''' </summary>
	Private  daCurrentTransaction as IDbTransaction
	''' <summary>
	''' Current row shared by all helpers: it supplies the key parameter, receives reader columns,
	''' and is the row being saved during Update.
	''' </summary>
	Private roweaMaintenanceOccurs As eaMaintenanceOccursDataSet.eaMaintenanceOccursRow
	''' <summary>
	''' Built on first use by GetFillParameters; once it exists, the parameterless typed Fill loads
	''' only the row whose key is in element 0.
	''' </summary>
	Private fillDataParameters() as DbParameter
''' <summary>
''' No setup happens here; each call builds its own state through InitializeMembers.
''' </summary>
Public Sub New()
End Sub
''' <summary>
''' Replaces the working set, resets every scratch field, then creates a SQL Server DataStore from
''' the configured connection string. Callers fetch a connection right after this, so any ambient
''' transaction that Initialize picked up is already in the field.
''' </summary>
Private Sub InitializeMembers()
	eaMaintenanceOccursSet = New eaMaintenanceOccursDataSet
	Initialize
	dsDefault = New DataStore(new SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
End Sub
''' <summary>
''' Set by callers to enlist reads and writes in their own transaction, or by Initialize from the
''' thread slot.
''' </summary>
Public Property Transaction as System.Data.IDbTransaction
	Get 
		Return daCurrentTransaction
	End Get
	Set 
		daCurrentTransaction = value
	End Set
End Property

''' <summary>
''' Always returns Passthrough; the setter discards what it is given.
''' </summary>
Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
Get
	Return System.Data.MissingMappingAction.Passthrough
End Get

Set(ByVal Value As System.Data.MissingMappingAction)
End Set
End Property


''' <summary>
''' Always returns Ignore; the setter discards any assigned value.
''' </summary>
Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
Get
	Return System.Data.MissingSchemaAction.Ignore
End Get

Set(ByVal Value As System.Data.MissingSchemaAction)
End Set
End Property


''' <summary>
''' Each read returns a new empty collection, so mappings added to it are not kept and have no
''' effect on Fill.
''' </summary>
Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
Get
	Return New DataTableMappingCollection
End Get
End Property

''' <summary>
''' Reads no schema from the database and ignores schemaType. It only copies the tables already in
''' the set into an array, so a set with no tables gives an array of length zero (upper bound -1).
''' </summary>
Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
	Dim oneTable(dataSet.Tables.Count - 1) As DataTable
	dataSet.Tables.CopyTo(oneTable,0)
	Return oneTable
End Function

''' <summary>
''' Takes the key from the record's MaintenanceOccursID column and loads that single row; a DBNull
''' or non-numeric value fails in CLng before any query runs.
''' </summary>
Public Overridable Function Fill(dataSet As eaMaintenanceOccursDataSet, dataRecord As IDataRecord) as Integer 	
	Return Fill(dataSet,CLng(dataRecord("MaintenanceOccursID")))
End Function
''' <summary>
''' Same as the IDataRecord overload, but reads the key from a DataRow, for example a row of another
''' table that carries this key.
''' </summary>
Public Overridable Function Fill(dataSet As eaMaintenanceOccursDataSet, dataRecord As DataRow) as Integer 	
	Return Fill(dataSet,CLng(dataRecord("MaintenanceOccursID")))
End Function
''' <summary>
''' Loads one row by key and turns a miss into eaMaintenanceOccursNotFoundException, whose message
''' is the "inex" resource formatted with the localized table name. On success it returns 0, not a
''' row count.
''' </summary>
Public Overridable Function Fill(dataSet As eaMaintenanceOccursDataSet, maintenanceOccursID as Long) as Integer Implements IeaMaintenanceOccursDataAdapter.Fill
	If Not (FillByMaintenanceOccursID( dataSet, maintenanceOccursID)) Then
		Throw new eaMaintenanceOccursNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture,resourceManager.GetString("inex"),resourceManagerTables.GetString("eaMaintenanceOccurs")))
	End If
	Return 0
End Function
''' <summary>
''' If fill parameters exist, loads only the row whose key is the parsed text of parameter 0 (a
''' Value of 5 or "5" both give key 5) and throws when that row is missing. Otherwise it loads every
''' row of the table without paging.
''' </summary>
Public Overridable Function Fill(dataSet As eaMaintenanceOccursDataSet) as Integer Implements IeaMaintenanceOccursDataAdapter.Fill
	If Not fillDataParameters Is Nothing Then
		Fill(dataSet, Long.Parse(fillDataParameters(0).Value.ToString()))
	Else
		Try
			InitializeMembers
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			eaMaintenanceOccursSet = dataSet
                  ' startRow 0 with maxRows -1 takes the unlimited branch of ScanStart, and the
                  ' negative limit also keeps LoadData's counter from ever matching it.
                  LoadChildEamaintenanceoccurs(0,-1)
			' Marks the loaded rows Unchanged so that a later Update does not treat them as
			' inserts.
			dataSet.AcceptChanges
		Finally
			Cleanup
		End Try
	End If
	Return 0
End Function
''' <summary>
''' Seeds a detached row with the key, because ScanByMaintenanceOccursID binds its parameter from
''' roweaMaintenanceOccurs. The same row then receives the columns and is added to the table.
''' Returns True when a row was found.
''' </summary>
Public Overridable Function FillByMaintenanceOccursID(dataSet As eaMaintenanceOccursDataSet, maintenanceOccursID as Long) as Boolean Implements IeaMaintenanceOccursDataAdapter.FillByMaintenanceOccursID
	InitializeMembers
	connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
	eaMaintenanceOccursSet = dataSet
	roweaMaintenanceOccurs = eaMaintenanceOccursSet.eaMaintenanceOccurs.NeweaMaintenanceOccursRow()
	roweaMaintenanceOccurs.MaintenanceOccursID = maintenanceOccursID
	Try
		LoadByMaintenanceOccursID(0,-1)
		dataSet.AcceptChanges
	Finally
		Cleanup
	End Try

	' RcdFound32 is still valid after Cleanup, which disposes only the DataStore; LoadData sets it
	' to 1 when at least one row was added.
	If RcdFound32=0 Then
		Return False
	Else
		Return True
	End If
End Function
''' <summary>
''' IDataAdapter entry point. A typed set is filled directly; any other DataSet gets a temporary
''' typed set that is filled and then merged in, so Merge adds the table to the caller's schema.
''' </summary>
Public Overridable Function Fill(dataSet As DataSet) as Integer Implements IDataAdapter.Fill, IeaMaintenanceOccursDataAdapter.Fill
	eaMaintenanceOccursSet = TryCast(dataSet, eaMaintenanceOccursDataSet)
	If Not eaMaintenanceOccursSet Is Nothing Then
		Return Fill(eaMaintenanceOccursSet)
	Else
		eaMaintenanceOccursSet = New eaMaintenanceOccursDataSet
		Fill(eaMaintenanceOccursSet)
		dataSet.Merge(eaMaintenanceOccursSet)
		Return 0
	End If
End Function
''' <summary>
''' Pages through all rows in key order, with a zero-based startRow and a row cap of maxRows. For
''' example, startRow 20 and maxRows 10 load rows 21 to 30. A negative maxRows loads every row and
''' ignores startRow.
''' </summary>
Public Overridable Function FillPage(dataSet As eaMaintenanceOccursDataSet, startRow as Integer, maxRows As Integer) as Integer Implements IeaMaintenanceOccursDataAdapter.FillPage
	InitializeMembers
	connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
	eaMaintenanceOccursSet = dataSet
	Try
             LoadChildEamaintenanceoccurs(startRow, maxRows )
		dataSet.AcceptChanges
	Finally
		Cleanup
	End Try
	Return 0
End Function

''' <summary>
''' Counts rows with a separate query that does not depend on any DataSet.
''' </summary>
Public Overridable Function GetRecordCount() as Integer Implements IeaMaintenanceOccursDataAdapter.GetRecordCount
	Try
		InitializeMembers
		Return GetInternalRecordCount
	Finally
		Cleanup
	End Try
End Function

Private Function GetInternalRecordCount() As Integer
	connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
	' NOLOCK reads without waiting on writers' locks, so the count can include rows that are not
	' yet committed.
	cmeaMaintenanceOccursSelect1 = connDefault.GetCommand( "SELECT COUNT(*) FROM [eaMaintenanceOccurs] WITH (NOLOCK) ", False )
	eaMaintenanceOccursSelect1 = cmeaMaintenanceOccursSelect1.fetchData()
	' A DBNull in the first column is reported as 0.
	If eaMaintenanceOccursSelect1.IsDBNull(0) Then
		recordCount = 0
	Else
		recordCount = eaMaintenanceOccursSelect1.GetInt32(0)
	End If
	eaMaintenanceOccursSelect1.Close()
	Return recordCount
End Function
''' <summary>
''' Builds the single Int64 parameter named MaintenanceOccursID once and returns the same array on
''' later calls; setting its Value makes the parameterless typed Fill load only that key.
''' </summary>
Public overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
	If fillDataParameters Is Nothing Then
		Dim parameter1 as DbParameter
		parameter1 = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
		parameter1.ParameterName = "MaintenanceOccursID"
		parameter1.DbType = DbType.Int64
		fillDataParameters = new DbParameter() {parameter1}
	End If
	return fillDataParameters
End Function	

''' <summary>
''' Saves every changed row within one connection transaction. Any exception, including concurrency
''' and delete checks, rolls everything back and is rethrown. AcceptChanges runs only after all
''' statements have succeeded. A Nothing set raises ArgumentException; a DataSet of another type
''' fails at the CType cast.
''' </summary>
Public Overridable Function Update(dataSet As DataSet) as Integer Implements IDataAdapter.Update,IeaMaintenanceOccursDataAdapter.Update
	InitializeMembers
	Try
	eaMaintenanceOccursSet = CType(dataSet, eaMaintenanceOccursDataSet)
	connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
	If Not (eaMaintenanceOccursSet Is Nothing) Then
		Try   
			connDefault.BeginTransaction
			' The loop variable is the field itself, so every helper below sees the row being
			' processed.
			For Each roweaMaintenanceOccurs In eaMaintenanceOccursSet.eaMaintenanceOccurs
                  If Deklarit.Data.Helpers.IsRowChanged(roweaMaintenanceOccurs) Then
					ReadRowEamaintenanceoccurs()
					' Added rows are inserted, rows flagged as deleted by ReadRow are deleted, and
					' any other changed row is updated.
					If roweaMaintenanceOccurs.RowState = DataRowState.Added Then
						InsertEamaintenanceoccurs()
					Elseif _Gxremove Then
						Delete()
					Else
						UpdateEamaintenanceoccurs()
					End If
				End If
			Next
			dataSet.AcceptChanges
			connDefault.Commit
		Catch e As Exception
			connDefault.Rollback
			Throw e
		End Try
	Else
		Throw new ArgumentException(resourceManager.GetString("nulldset"))
	End If
	Finally
		Cleanup
	End Try
	Return 0
End Function

Private Sub LoadRowEamaintenanceoccurs()
	AddRowEamaintenanceoccurs
End Sub

''' <summary>
''' Captures the values the row had when it was loaded, for the concurrency check. Added rows have
''' no Original version, so their current values are taken instead.
''' </summary>
Private Sub ReadRowEamaintenanceoccurs()
     Gx_mode = Deklarit.Utils.Mode.FromRowState( roweaMaintenanceOccurs.RowState )

	If roweaMaintenanceOccurs.RowState <> DataRowState.Added Then
			m__MaintenanceOccursDescriptionOriginal = roweaMaintenanceOccurs("MaintenanceOccursDescription", DataRowVersion.Original)
			m__MaintenanceOccursNoOfDaysOriginal = roweaMaintenanceOccurs("MaintenanceOccursNoOfDays", DataRowVersion.Original)
			m__MaintenanceOccursNoOfMonthsOriginal = roweaMaintenanceOccurs("MaintenanceOccursNoOfMonths", DataRowVersion.Original)
			m__MaintenanceOccursIsActiveOriginal = roweaMaintenanceOccurs("MaintenanceOccursIsActive", DataRowVersion.Original)
			m__MaintenanceOccursDayOfTheWeekOriginal = roweaMaintenanceOccurs("MaintenanceOccursDayOfTheWeek", DataRowVersion.Original)
			m__MaintenanceOccursNoOfWeeksOriginal = roweaMaintenanceOccurs("MaintenanceOccursNoOfWeeks", DataRowVersion.Original)
			m__MaintenanceOccursUseMonthMethod1Original = roweaMaintenanceOccurs("MaintenanceOccursUseMonthMethod1", DataRowVersion.Original)
			m__MaintenanceOccursTabSelectedOriginal = roweaMaintenanceOccurs("MaintenanceOccursTabSelected", DataRowVersion.Original)
	Else
			m__MaintenanceOccursDescriptionOriginal = roweaMaintenanceOccurs("MaintenanceOccursDescription")
			m__MaintenanceOccursNoOfDaysOriginal = roweaMaintenanceOccurs("MaintenanceOccursNoOfDays")
			m__MaintenanceOccursNoOfMonthsOriginal = roweaMaintenanceOccurs("MaintenanceOccursNoOfMonths")
			m__MaintenanceOccursIsActiveOriginal = roweaMaintenanceOccurs("MaintenanceOccursIsActive")
			m__MaintenanceOccursDayOfTheWeekOriginal = roweaMaintenanceOccurs("MaintenanceOccursDayOfTheWeek")
			m__MaintenanceOccursNoOfWeeksOriginal = roweaMaintenanceOccurs("MaintenanceOccursNoOfWeeks")
			m__MaintenanceOccursUseMonthMethod1Original = roweaMaintenanceOccurs("MaintenanceOccursUseMonthMethod1")
			m__MaintenanceOccursTabSelectedOriginal = roweaMaintenanceOccurs("MaintenanceOccursTabSelected")
	End If
	' A deleted row cannot be read through its current version, so it is replaced by a clone built
	' from its original values, and Delete reads the key from that clone.
	_Gxremove = roweaMaintenanceOccurs.RowState = DataRowState.Deleted
	If _Gxremove Then
               roweaMaintenanceOccurs = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(roweaMaintenanceOccurs), eaMaintenanceOccursDataSet.eaMaintenanceOccursRow)
	End If

End Sub

''' <summary>
''' Loads the current row by key without locking, setting RcdFound32 to 1 on a hit and 0 on a miss.
''' Column ordinals 0 to 8 follow the SELECT list.
''' </summary>
Private Sub GetByPrimaryKey()
	Dim eaMaintenanceOccursSelect2 As IDataReader
	Dim cmeaMaintenanceOccursSelect2 As ReadWriteCommand = connDefault.GetCommand( "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs] WITH (NOLOCK) WHERE [MaintenanceOccursID] = @MaintenanceOccursID ", False ) 
	If cmeaMaintenanceOccursSelect2.IDbCommand.Parameters.Count = 0 Then
		cmeaMaintenanceOccursSelect2.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursID", DbType.Int64))
	End If
	cmeaMaintenanceOccursSelect2.SetParameter( 0, roweaMaintenanceOccurs("MaintenanceOccursID") )
	eaMaintenanceOccursSelect2 = cmeaMaintenanceOccursSelect2.fetchData()
	If cmeaMaintenanceOccursSelect2.HasMoreRows Then
		RcdFound32 = 1
		roweaMaintenanceOccurs("MaintenanceOccursID") =  (dsDefault.Db.GetInt64(eaMaintenanceOccursSelect2,0) )
		roweaMaintenanceOccurs("MaintenanceOccursDescription") =  (dsDefault.Db.GetString(eaMaintenanceOccursSelect2,1) )
		roweaMaintenanceOccurs("MaintenanceOccursNoOfDays") =  (dsDefault.Db.GetInt32(eaMaintenanceOccursSelect2,2) )
		roweaMaintenanceOccurs("MaintenanceOccursNoOfMonths") =  (dsDefault.Db.GetInt32(eaMaintenanceOccursSelect2,3) )
		roweaMaintenanceOccurs("MaintenanceOccursIsActive") =  (dsDefault.Db.GetBoolean(eaMaintenanceOccursSelect2,4) )
		roweaMaintenanceOccurs("MaintenanceOccursDayOfTheWeek") =  (dsDefault.Db.GetInt32(eaMaintenanceOccursSelect2,5) )
		roweaMaintenanceOccurs("MaintenanceOccursNoOfWeeks") =  (dsDefault.Db.GetInt32(eaMaintenanceOccursSelect2,6) )
		roweaMaintenanceOccurs("MaintenanceOccursUseMonthMethod1") =  (dsDefault.Db.GetBoolean(eaMaintenanceOccursSelect2,7) )
		roweaMaintenanceOccurs("MaintenanceOccursTabSelected") =  (dsDefault.Db.GetInt32(eaMaintenanceOccursSelect2,8) )
		sMode32 = Gx_mode
		Gx_mode = StatementType.Select
		Gx_mode = sMode32
	Else
		RcdFound32 = 0
	End If
	eaMaintenanceOccursSelect2.Close()
End Sub


''' <summary>
''' Runs before every write unless Gx_mode is Insert. It re-reads the stored row WITH (UPDLOCK),
''' which holds the lock for the rest of the transaction, and compares all eight non-key columns
''' with the captured originals.
''' </summary>
Private Sub CheckOptimisticConcurrencyEamaintenanceoccurs()
	If Gx_mode <> StatementType.Insert Then
		Dim eaMaintenanceOccursSelect3 As IDataReader
		Dim cmeaMaintenanceOccursSelect3 As ReadWriteCommand = connDefault.GetCommand( "SELECT [MaintenanceOccursID], [MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected] FROM [eaMaintenanceOccurs] WITH (UPDLOCK) WHERE [MaintenanceOccursID] = @MaintenanceOccursID ", False ) 
		If cmeaMaintenanceOccursSelect3.IDbCommand.Parameters.Count = 0 Then
			cmeaMaintenanceOccursSelect3.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursID", DbType.Int64))
		End If
		cmeaMaintenanceOccursSelect3.SetParameter( 0, roweaMaintenanceOccurs("MaintenanceOccursID") )
		eaMaintenanceOccursSelect3 = cmeaMaintenanceOccursSelect3.fetchData()
		' If the row is reported locked, the reader is closed and
		' eaMaintenanceOccursDataLockedException is raised.
		If cmeaMaintenanceOccursSelect3.Locked Then
			eaMaintenanceOccursSelect3.Close()
			Throw new eaMaintenanceOccursDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture,resourceManager.GetString("lock"),resourceManagerTables.GetString("eaMaintenanceOccurs")))
		End If
		_Condition = False
		' The test is split across two conditions joined through _Condition: a missing row or any
		' differing column raises DataChanged. For example, if NoOfDays was 7 when loaded but is
		' now 14 in the table, 7.Equals(14) is False and the write is refused.
		If (Not cmeaMaintenanceOccursSelect3.HasMoreRows) OrElse (Not (StringUtil.ObjectStringEquals(m__MaintenanceOccursDescriptionOriginal, dsDefault.Db.GetString(eaMaintenanceOccursSelect3,1) ))) OrElse (Not (m__MaintenanceOccursNoOfDaysOriginal.Equals(dsDefault.Db.GetInt32(eaMaintenanceOccursSelect3,2) ))) OrElse (Not (m__MaintenanceOccursNoOfMonthsOriginal.Equals(dsDefault.Db.GetInt32(eaMaintenanceOccursSelect3,3) ))) OrElse (Not (m__MaintenanceOccursIsActiveOriginal.Equals(dsDefault.Db.GetBoolean(eaMaintenanceOccursSelect3,4) ))) OrElse (Not (m__MaintenanceOccursDayOfTheWeekOriginal.Equals(dsDefault.Db.GetInt32(eaMaintenanceOccursSelect3,5) ))) Then
			_Condition = True
		End If
		If _Condition OrElse (Not (m__MaintenanceOccursNoOfWeeksOriginal.Equals(dsDefault.Db.GetInt32(eaMaintenanceOccursSelect3,6) ))) OrElse (Not (m__MaintenanceOccursUseMonthMethod1Original.Equals(dsDefault.Db.GetBoolean(eaMaintenanceOccursSelect3,7) ))) OrElse (Not (m__MaintenanceOccursTabSelectedOriginal.Equals(dsDefault.Db.GetInt32(eaMaintenanceOccursSelect3,8) ))) Then
			eaMaintenanceOccursSelect3.Close()
			Throw new eaMaintenanceOccursDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture,resourceManager.GetString("waschg"),resourceManagerTables.GetString("eaMaintenanceOccurs")))
		End If
		eaMaintenanceOccursSelect3.Close()
	End If
End Sub
''' <summary>
''' Column values as last loaded, filled by ReadRow. Initialize resets them to fresh Objects that
''' equal nothing read from the database.
''' </summary>
Private m__MaintenanceOccursDescriptionOriginal As Object
Private m__MaintenanceOccursNoOfDaysOriginal As Object
Private m__MaintenanceOccursNoOfMonthsOriginal As Object
Private m__MaintenanceOccursIsActiveOriginal As Object
Private m__MaintenanceOccursDayOfTheWeekOriginal As Object
Private m__MaintenanceOccursNoOfWeeksOriginal As Object
Private m__MaintenanceOccursUseMonthMethod1Original As Object
Private m__MaintenanceOccursTabSelectedOriginal As Object

''' <summary>
''' Inserts the row without its key column and reads the generated key back with SCOPE_IDENTITY.
''' That value arrives as a decimal and is converted to Int64 and written into the row, so the set
''' holds the new key.
''' </summary>
Private Sub InsertEamaintenanceoccurs()
	CheckOptimisticConcurrencyEamaintenanceoccurs()
	AfterConfirmEamaintenanceoccurs()
	Dim eaMaintenanceOccursInsert1 As IDataReader
	Dim cmeaMaintenanceOccursInsert1 As ReadWriteCommand = connDefault.GetCommand( "INSERT INTO [eaMaintenanceOccurs] ([MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]) VALUES (@MaintenanceOccursDescription, @MaintenanceOccursNoOfDays, @MaintenanceOccursNoOfMonths, @MaintenanceOccursIsActive, @MaintenanceOccursDayOfTheWeek, @MaintenanceOccursNoOfWeeks, @MaintenanceOccursUseMonthMethod1, @MaintenanceOccursTabSelected); SELECT SCOPE_IDENTITY()", False )
	If cmeaMaintenanceOccursInsert1.IDbCommand.Parameters.Count = 0 Then
		cmeaMaintenanceOccursInsert1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursDescription", DbType.String,50) )
		cmeaMaintenanceOccursInsert1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursNoOfDays", DbType.Int32) )
		cmeaMaintenanceOccursInsert1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursNoOfMonths", DbType.Int32) )
		cmeaMaintenanceOccursInsert1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursIsActive", DbType.Boolean) )
		cmeaMaintenanceOccursInsert1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursDayOfTheWeek", DbType.Int32) )
		cmeaMaintenanceOccursInsert1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursNoOfWeeks", DbType.Int32) )
		cmeaMaintenanceOccursInsert1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursUseMonthMethod1", DbType.Boolean) )
		cmeaMaintenanceOccursInsert1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursTabSelected", DbType.Int32) )
	End If
	' Adds the NotNullError flag to the command's error mask and keeps any flags already set.
	cmeaMaintenanceOccursInsert1.ErrorMask = cmeaMaintenanceOccursInsert1.ErrorMask Or ErrorMask.NotNullError 
	cmeaMaintenanceOccursInsert1.SetParameter( 0, roweaMaintenanceOccurs("MaintenanceOccursDescription") )
	cmeaMaintenanceOccursInsert1.SetParameter( 1, roweaMaintenanceOccurs("MaintenanceOccursNoOfDays") )
	cmeaMaintenanceOccursInsert1.SetParameter( 2, roweaMaintenanceOccurs("MaintenanceOccursNoOfMonths") )
	cmeaMaintenanceOccursInsert1.SetParameter( 3, roweaMaintenanceOccurs("MaintenanceOccursIsActive") )
	cmeaMaintenanceOccursInsert1.SetParameter( 4, roweaMaintenanceOccurs("MaintenanceOccursDayOfTheWeek") )
	cmeaMaintenanceOccursInsert1.SetParameter( 5, roweaMaintenanceOccurs("MaintenanceOccursNoOfWeeks") )
	cmeaMaintenanceOccursInsert1.SetParameter( 6, roweaMaintenanceOccurs("MaintenanceOccursUseMonthMethod1") )
	cmeaMaintenanceOccursInsert1.SetParameter( 7, roweaMaintenanceOccurs("MaintenanceOccursTabSelected") )
	eaMaintenanceOccursInsert1 = cmeaMaintenanceOccursInsert1.fetchData
	roweaMaintenanceOccurs.MaintenanceOccursID = Convert.ToInt64(eaMaintenanceOccursInsert1.GetDecimal(0))
	eaMaintenanceOccursInsert1.Close
	' Handlers of Updated see the row with its newly assigned key.
	OneaMaintenanceOccursUpdated(New eaMaintenanceOccursEventArgs(roweaMaintenanceOccurs, StatementType.Insert))
	EndLevelEamaintenanceoccurs()
End Sub

''' <summary>
''' Writes all eight non-key columns for the row's key, after the concurrency check and the Updating
''' event; parameter 8 is the key in the WHERE clause.
''' </summary>
Private Sub UpdateEamaintenanceoccurs()
	CheckOptimisticConcurrencyEamaintenanceoccurs()
	AfterConfirmEamaintenanceoccurs()
	Dim cmeaMaintenanceOccursUpdate1 As ReadWriteCommand = connDefault.GetCommand( "UPDATE [eaMaintenanceOccurs] SET [MaintenanceOccursDescription]=@MaintenanceOccursDescription, [MaintenanceOccursNoOfDays]=@MaintenanceOccursNoOfDays, [MaintenanceOccursNoOfMonths]=@MaintenanceOccursNoOfMonths, [MaintenanceOccursIsActive]=@MaintenanceOccursIsActive, [MaintenanceOccursDayOfTheWeek]=@MaintenanceOccursDayOfTheWeek, [MaintenanceOccursNoOfWeeks]=@MaintenanceOccursNoOfWeeks, [MaintenanceOccursUseMonthMethod1]=@MaintenanceOccursUseMonthMethod1, [MaintenanceOccursTabSelected]=@MaintenanceOccursTabSelected  WHERE [MaintenanceOccursID] = @MaintenanceOccursID", False )
	If cmeaMaintenanceOccursUpdate1.IDbCommand.Parameters.Count = 0 Then
		cmeaMaintenanceOccursUpdate1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursDescription", DbType.String,50) )
		cmeaMaintenanceOccursUpdate1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursNoOfDays", DbType.Int32) )
		cmeaMaintenanceOccursUpdate1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursNoOfMonths", DbType.Int32) )
		cmeaMaintenanceOccursUpdate1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursIsActive", DbType.Boolean) )
		cmeaMaintenanceOccursUpdate1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursDayOfTheWeek", DbType.Int32) )
		cmeaMaintenanceOccursUpdate1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursNoOfWeeks", DbType.Int32) )
		cmeaMaintenanceOccursUpdate1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursUseMonthMethod1", DbType.Boolean) )
		cmeaMaintenanceOccursUpdate1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursTabSelected", DbType.Int32) )
		cmeaMaintenanceOccursUpdate1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursID", DbType.Int64))
	End If
	cmeaMaintenanceOccursUpdate1.SetParameter( 0, roweaMaintenanceOccurs("MaintenanceOccursDescription") )
	cmeaMaintenanceOccursUpdate1.SetParameter( 1, roweaMaintenanceOccurs("MaintenanceOccursNoOfDays") )
	cmeaMaintenanceOccursUpdate1.SetParameter( 2, roweaMaintenanceOccurs("MaintenanceOccursNoOfMonths") )
	cmeaMaintenanceOccursUpdate1.SetParameter( 3, roweaMaintenanceOccurs("MaintenanceOccursIsActive") )
	cmeaMaintenanceOccursUpdate1.SetParameter( 4, roweaMaintenanceOccurs("MaintenanceOccursDayOfTheWeek") )
	cmeaMaintenanceOccursUpdate1.SetParameter( 5, roweaMaintenanceOccurs("MaintenanceOccursNoOfWeeks") )
	cmeaMaintenanceOccursUpdate1.SetParameter( 6, roweaMaintenanceOccurs("MaintenanceOccursUseMonthMethod1") )
	cmeaMaintenanceOccursUpdate1.SetParameter( 7, roweaMaintenanceOccurs("MaintenanceOccursTabSelected") )
	cmeaMaintenanceOccursUpdate1.SetParameter( 8, roweaMaintenanceOccurs("MaintenanceOccursID") )
	cmeaMaintenanceOccursUpdate1.ExecuteStmt()
	OneaMaintenanceOccursUpdated(New eaMaintenanceOccursEventArgs(roweaMaintenanceOccurs, StatementType.Update))
	EndLevelEamaintenanceoccurs()
End Sub

''' <summary>
''' Forces Gx_mode to delete so that the concurrency check and the Updating event run as a delete.
''' </summary>
Private Sub Delete()
	Gx_mode = StatementType.delete
	CheckOptimisticConcurrencyEamaintenanceoccurs()
	AfterConfirmEamaintenanceoccurs()
	Dim cmeaMaintenanceOccursDelete1 As ReadWriteCommand = connDefault.GetCommand( "DELETE FROM [eaMaintenanceOccurs]  WHERE [MaintenanceOccursID] = @MaintenanceOccursID", False )
	If cmeaMaintenanceOccursDelete1.IDbCommand.Parameters.Count = 0 Then
		cmeaMaintenanceOccursDelete1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursID", DbType.Int64))
	End If
	' With ForeignKey in the mask, a reference violation appears in ForeignKeyError, which is
	' checked right after the statement.
	cmeaMaintenanceOccursDelete1.ErrorMask = cmeaMaintenanceOccursDelete1.ErrorMask Or ErrorMask.ForeignKey 
	cmeaMaintenanceOccursDelete1.SetParameter( 0, roweaMaintenanceOccurs("MaintenanceOccursID") )
	cmeaMaintenanceOccursDelete1.ExecuteStmt()
	If cmeaMaintenanceOccursDelete1.ForeignKeyError Then
		CheckDeleteErrorsEamaintenanceoccurs()
	End If
	OneaMaintenanceOccursUpdated(New eaMaintenanceOccursEventArgs(roweaMaintenanceOccurs, StatementType.Delete))
	' Marks the in-memory row Deleted only after the database delete and the Updated event.
	roweaMaintenanceOccurs.Delete()
	sMode32 = Gx_mode
	Gx_mode = StatementType.delete
	EndLevelEamaintenanceoccurs()
	Gx_mode = sMode32
End Sub

''' <summary>
''' Looks for an eaMaintenance row that still points at this key. Finding one raises
''' eaMaintenanceInvalidDeleteException, which aborts Update's transaction; finding none returns
''' without effect.
''' </summary>
Private Sub CheckDeleteErrorsEamaintenanceoccurs()
	Dim eaMaintenanceSelect1 As IDataReader
	Dim cmeaMaintenanceSelect1 As ReadWriteCommand = connDefault.GetCommand( "SELECT TOP 1 [MaintenanceID] FROM [eaMaintenance] WITH (NOLOCK) WHERE [MaintenanceOccursID] = @MaintenanceOccursID ", False ) 
	If cmeaMaintenanceSelect1.IDbCommand.Parameters.Count = 0 Then
		cmeaMaintenanceSelect1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursID", DbType.Int64))
	End If
	cmeaMaintenanceSelect1.SetParameter( 0, roweaMaintenanceOccurs("MaintenanceOccursID") )
	eaMaintenanceSelect1 = cmeaMaintenanceSelect1.fetchData()
	If cmeaMaintenanceSelect1.HasMoreRows Then
		eaMaintenanceSelect1.Close()
		Throw new eaMaintenanceInvalidDeleteException(String.Format(resourceManager.GetString("del"), "eaMaintenance"))
	End If
	eaMaintenanceSelect1.Close()
End Sub
''' <summary>
''' Clears IsModified once a row's statement has finished.
''' </summary>
Private Sub EndLevelEamaintenanceoccurs()
	IsModified = 0
End Sub

Private Sub ScanByMaintenanceOccursID(startRow as Integer, maxRows as Integer)
	' The key parameter is read from roweaMaintenanceOccurs, so callers must seed that row's key
	' first, as FillByMaintenanceOccursID does.
	m_WhereString = " WHERE TM1.[MaintenanceOccursID] = @MaintenanceOccursID"
	If maxRows>= 0 Then
		If startRow = 0 Then
			scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString32 + "  FROM [eaMaintenanceOccurs] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MaintenanceOccursID]"
		Else
			scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString32 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MaintenanceOccursID] ) AS DK_PAGENUM   FROM [eaMaintenanceOccurs] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow+maxRows).ToString()
		End If
	Else
		scmdbuf =  "SELECT "+ m_SelectString32 + " FROM [eaMaintenanceOccurs] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MaintenanceOccursID] "
	End If
	cmeaMaintenanceOccursSelect4 = connDefault.GetCommand( scmdbuf, False ) 
	If cmeaMaintenanceOccursSelect4.IDbCommand.Parameters.Count = 0 Then
		cmeaMaintenanceOccursSelect4.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MaintenanceOccursID", DbType.Int64))
	End If
	cmeaMaintenanceOccursSelect4.SetParameter( 0, roweaMaintenanceOccurs("MaintenanceOccursID") )
	eaMaintenanceOccursSelect4 = cmeaMaintenanceOccursSelect4.fetchData()
	RcdFound32 = 0
	ScanLoadEamaintenanceoccurs()
      LoadDataEamaintenanceoccurs(maxRows)
End Sub

''' <summary>
''' Opens the shared reader over the whole table in key order. When maxRows is 0 or more, TOP is
''' used if startRow is 0, and a ROW_NUMBER window otherwise: startRow 5 with maxRows 3 gives
''' DK_PAGENUM BETWEEN 6 AND 8. A negative maxRows returns all rows, and maxRows 0 gives TOP 0 with
''' no rows.
''' </summary>
Private Overloads Sub ScanStartEamaintenanceoccurs(startRow as Integer, maxRows as Integer)
	m_WhereString = ""
	If maxRows >= 0 Then
		If startRow = 0 Then
			scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString32 + "  FROM [eaMaintenanceOccurs] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MaintenanceOccursID]"
		Else
			scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString32 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MaintenanceOccursID] ) AS DK_PAGENUM   FROM [eaMaintenanceOccurs] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow+maxRows).ToString()
		End If
	Else
		scmdbuf =  "SELECT "+ m_SelectString32 + " FROM [eaMaintenanceOccurs] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MaintenanceOccursID] "
	End If
	cmeaMaintenanceOccursSelect4 = connDefault.GetCommand( scmdbuf, False ) 
	eaMaintenanceOccursSelect4 = cmeaMaintenanceOccursSelect4.fetchData()
	' Cleared before ScanLoad so that an empty result leaves the flag at 0.
	RcdFound32 = 0
     ScanLoadEamaintenanceoccurs()
     Me.LoadDataEamaintenanceoccurs(maxRows)

End Sub

''' <summary>
''' Advances the shared reader and copies the next record into the current row; once the reader is
''' exhausted, RcdFound32 stays 0.
''' </summary>
Private Overloads Sub ScanNextEamaintenanceoccurs()
	cmeaMaintenanceOccursSelect4.HasMoreRows = eaMaintenanceOccursSelect4.Read()
	RcdFound32 = 0
	ScanLoadEamaintenanceoccurs()
     
End Sub

''' <summary>
''' Copies the reader's current record into roweaMaintenanceOccurs by ordinal, in the order of
''' m_SelectString32, and sets RcdFound32 to 1. When HasMoreRows is false the row is left untouched.
''' Gx_mode becomes Select in either case.
''' </summary>
Private Sub ScanLoadEamaintenanceoccurs()
	Gx_mode = StatementType.Select
	If cmeaMaintenanceOccursSelect4.HasMoreRows Then
		RcdFound32 = 1
		roweaMaintenanceOccurs("MaintenanceOccursID") =  (dsDefault.Db.GetInt64(eaMaintenanceOccursSelect4,0) )
      	roweaMaintenanceOccurs("MaintenanceOccursDescription") =  (dsDefault.Db.GetString(eaMaintenanceOccursSelect4,1) )
      	roweaMaintenanceOccurs("MaintenanceOccursNoOfDays") =  (dsDefault.Db.GetInt32(eaMaintenanceOccursSelect4,2) )
      	roweaMaintenanceOccurs("MaintenanceOccursNoOfMonths") =  (dsDefault.Db.GetInt32(eaMaintenanceOccursSelect4,3) )
      	roweaMaintenanceOccurs("MaintenanceOccursIsActive") =  (dsDefault.Db.GetBoolean(eaMaintenanceOccursSelect4,4) )
      	roweaMaintenanceOccurs("MaintenanceOccursDayOfTheWeek") =  (dsDefault.Db.GetInt32(eaMaintenanceOccursSelect4,5) )
      	roweaMaintenanceOccurs("MaintenanceOccursNoOfWeeks") =  (dsDefault.Db.GetInt32(eaMaintenanceOccursSelect4,6) )
      	roweaMaintenanceOccurs("MaintenanceOccursUseMonthMethod1") =  (dsDefault.Db.GetBoolean(eaMaintenanceOccursSelect4,7) )
      	roweaMaintenanceOccurs("MaintenanceOccursTabSelected") =  (dsDefault.Db.GetInt32(eaMaintenanceOccursSelect4,8) )
	End If

End Sub

''' <summary>
''' Closes the shared reader; LoadData calls this once, after its loop.
''' </summary>
Private Sub ScanEndEamaintenanceoccurs()
	eaMaintenanceOccursSelect4.Close()
End Sub


''' <summary>
''' Raises Updating with the current row and mode before the statement is built. Parameters are read
''' from the row afterwards, so a handler can change values, or throw to stop the write.
''' </summary>
Private Sub AfterConfirmEamaintenanceoccurs()
	OneaMaintenanceOccursUpdating(New eaMaintenanceOccursEventArgs(roweaMaintenanceOccurs, Me.Gx_mode))
End Sub

Private Sub CreateNewRowEamaintenanceoccurs()
	roweaMaintenanceOccurs = eaMaintenanceOccursSet.eaMaintenanceOccurs.NeweaMaintenanceOccursRow()
End Sub
''' <summary>
''' Starts from a fresh detached row for ScanStart to fill. BeginLoadData suspends the table's
''' notifications and constraints while rows are added, and EnforceConstraints is restored
''' afterwards.
''' </summary>
Private Sub LoadChildEamaintenanceoccurs(startRow as Integer, maxRows as Integer)
	CreateNewRowEamaintenanceoccurs()
	Dim previousState as Boolean = eaMaintenanceOccursSet.EnforceConstraints
	eaMaintenanceOccursSet.eaMaintenanceOccurs.BeginLoadData()
	ScanStartEamaintenanceoccurs(startRow,maxRows)
	eaMaintenanceOccursSet.eaMaintenanceOccurs.EndLoadData
	eaMaintenanceOccursSet.EnforceConstraints = previousState
End Sub
''' <summary>
''' Adds rows until the reader runs out or counter reaches maxRows. Each pass adds the filled row,
''' creates the next blank row and reads into it, so the final blank row is never added. With three
''' records and maxRows -1, rows 1 to 3 are added, the fourth read fails and counter ends at 3. With
''' maxRows 0, nothing is added.
''' </summary>
Private Sub LoadDataEamaintenanceoccurs(maxRows as Integer)
     Dim counter as Integer = 0
     If (RcdFound32<> 0) Then
         ' Copies the record the caller already loaded into the row again, giving the same values.
         ScanLoadEamaintenanceoccurs()
	    While (RcdFound32 <> 0 AndAlso counter <> maxRows)
            counter = counter + 1
            LoadRowEamaintenanceoccurs()

            CreateNewRowEamaintenanceoccurs()
            ScanNextEamaintenanceoccurs()
         End While
	End If
     
     ' Reports a find whenever something was added, even though the last ScanNext left the flag at
     ' 0.
     If counter > 0 Then
        RcdFound32 = 1
     End If
	ScanEndEamaintenanceoccurs()
     ' Set to latest row to work with
   	If eaMaintenanceOccursSet.eaMaintenanceOccurs.Count > 0 Then
      	roweaMaintenanceOccurs = eaMaintenanceOccursSet.eaMaintenanceOccurs(eaMaintenanceOccursSet.eaMaintenanceOccurs.Count-1)
      End If
End Sub
''' <summary>
''' Same load wrapper as LoadChild but for a single key; it keeps the seeded row instead of creating
''' a new one.
''' </summary>
Private Sub LoadByMaintenanceOccursID(startRow as Integer, maxRows as Integer)
	Dim previousState as Boolean = eaMaintenanceOccursSet.EnforceConstraints
	eaMaintenanceOccursSet.eaMaintenanceOccurs.BeginLoadData()
	ScanByMaintenanceOccursID(startRow,maxRows)
	eaMaintenanceOccursSet.eaMaintenanceOccurs.EndLoadData
	eaMaintenanceOccursSet.EnforceConstraints = previousState
     ' Set to latest row to work with
   	If eaMaintenanceOccursSet.eaMaintenanceOccurs.Count > 0 Then
      	roweaMaintenanceOccurs = eaMaintenanceOccursSet.eaMaintenanceOccurs(eaMaintenanceOccursSet.eaMaintenanceOccurs.Count-1)
      End If
End Sub
''' <summary>
''' Attaches the current detached row to the table; a row already in the table cannot be added
''' again, which is why LoadData creates a new row after each add.
''' </summary>
Private Sub AddRowEamaintenanceoccurs()
	eaMaintenanceOccursSet.eaMaintenanceOccurs.AddeaMaintenanceOccursRow(roweaMaintenanceOccurs)
End Sub
''' <summary>
''' Raised after each insert, update or delete, with the affected row and statement type.
''' </summary>
Public Shadows Event eaMaintenanceOccursUpdated As eaMaintenanceOccursUpdateEventHandler
Public Delegate Sub eaMaintenanceOccursUpdateEventHandler(sender as Object, e as eaMaintenanceOccursEventArgs)

Private Sub OneaMaintenanceOccursUpdated(e As eaMaintenanceOccursEventArgs)
	RaiseEvent eaMaintenanceOccursUpdated(Me, e)
End Sub

''' <summary>
''' Raised before each write, after the concurrency check; an exception from a handler rolls back
''' Update.
''' </summary>
Public Shadows Event eaMaintenanceOccursUpdating As eaMaintenanceOccursUpdateEventHandler

Private Sub OneaMaintenanceOccursUpdating(e As eaMaintenanceOccursEventArgs)
	RaiseEvent eaMaintenanceOccursUpdating(Me, e)
End Sub

''' <summary>
''' This is the only place dsDefault is disposed. Every public method that builds one calls it in a
''' Finally block.
''' </summary>
Protected Sub Cleanup()
	dsDefault.Dispose()
End Sub
''' <summary>
''' Resets all scratch fields for a new operation and loads the message formats from the library's
''' ResourceManager and the localized table names from the assembly's "Tables" resources.
''' </summary>
Private Sub Initialize()
	resourceManager = Deklarit.Utils.ResourceManager.Instance()
      resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
          
	RcdFound32=0
	scmdbuf=""
	recordCount = 0
	_Gxremove = False
	m__MaintenanceOccursDescriptionOriginal = new Object
	m__MaintenanceOccursNoOfDaysOriginal = new Object
	m__MaintenanceOccursNoOfMonthsOriginal = new Object
	m__MaintenanceOccursIsActiveOriginal = new Object
	m__MaintenanceOccursDayOfTheWeekOriginal = new Object
	m__MaintenanceOccursNoOfWeeksOriginal = new Object
	m__MaintenanceOccursUseMonthMethod1Original = new Object
	m__MaintenanceOccursTabSelectedOriginal = new Object
	_Condition = False
	IsModified=0
	m_WhereString = ""
	

	' An explicitly set Transaction takes priority. Otherwise the transaction stored in the
	' thread's named data slot, if any, is used, so work already begun on the thread joins it.
	If Transaction Is Nothing Then
      	Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)),IDbTransaction)
     	End If
End Sub
''' <summary>
''' Carries the row and statement type to Updating and Updated handlers. Row can be set, but the
''' adapter keeps using its own field after the event.
''' </summary>
Public Class eaMaintenanceOccursEventArgs
	Inherits EventArgs
	Private m_statementType As StatementType
	Private m_dataRow As eaMaintenanceOccursDataSet.eaMaintenanceOccursRow
	Public Sub New( row As eaMaintenanceOccursDataSet.eaMaintenanceOccursRow, statementType As StatementType) 
		MyBase.New()
		m_dataRow = row
		m_statementType = statementType
	End Sub
	Public ReadOnly Property StatementType As StatementType
		Get
			Return m_statementType
		End Get
	End Property
	Public Property Row As eaMaintenanceOccursDataSet.eaMaintenanceOccursRow
		Get
			Return m_dataRow
		End Get
		Set
			m_dataRow = value
		End Set
	End Property
End Class
''' <summary>
''' Raised by Fill when no row has the requested key.
''' </summary>
<SerializableAttribute()> _
Public Class eaMaintenanceOccursNotFoundException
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
    ''' Serialization constructor, which lets the exception be rebuilt from serialized data.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class

''' <summary>
''' Raised by the concurrency check when the stored row is reported locked.
''' </summary>
<SerializableAttribute()> _
Public Class eaMaintenanceOccursDataLockedException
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

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class

''' <summary>
''' Raised when the stored row is missing or differs from the values originally loaded.
''' </summary>
<SerializableAttribute()> _
Public Class eaMaintenanceOccursDataChangedException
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

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class

''' <summary>
''' Raised when a row to be deleted is still referenced from eaMaintenance.
''' </summary>
<SerializableAttribute()> _
Public Class eaMaintenanceInvalidDeleteException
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

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub
End Class

''' <summary>
''' Created for each operation by InitializeMembers and disposed in Cleanup.
''' </summary>
Dim dsDefault as DataStore
Dim resourceManager As System.Resources.ResourceManager
Dim resourceManagerTables As System.Resources.ResourceManager
''' <summary>
''' Connection for the current operation; every command in one call comes from it, so they all share
''' its transaction.
''' </summary>
Dim connDefault As ReadWriteConnection

Dim cmeaMaintenanceOccursSelect1 As ReadWriteCommand
Dim eaMaintenanceOccursSelect1 As IDataReader

''' <summary>
''' Command and reader shared by the scan helpers; the reader stays open from ScanStart or ScanBy
''' until ScanEnd.
''' </summary>
Dim cmeaMaintenanceOccursSelect4 As ReadWriteCommand
Dim eaMaintenanceOccursSelect4 As IDataReader

''' <summary>
''' Current statement type. ReadRow sets it from the row state, Delete forces it to delete and
''' scanning sets it to Select; the concurrency check and Updating event read it.
''' </summary>
Private Gx_mode As StatementType
Private sMode32 As StatementType
''' <summary>
''' Found flag: 1 when the last fetch or load produced a row, otherwise 0.
''' </summary>
Private RcdFound32 As Short
Private IsModified As Short
private  scmdbuf As String
Private recordCount As Integer
Private m_WhereString As String
''' <summary>
''' The column order here fixes the ordinals 0 to 8 used by ScanLoad, so a change here needs the
''' same change there.
''' </summary>
Private ReadOnly m_SelectString32 As String = "TM1.[MaintenanceOccursID], TM1.[MaintenanceOccursDescription], TM1.[MaintenanceOccursNoOfDays], TM1.[MaintenanceOccursNoOfMonths], TM1.[MaintenanceOccursIsActive], TM1.[MaintenanceOccursDayOfTheWeek], TM1.[MaintenanceOccursNoOfWeeks], TM1.[MaintenanceOccursUseMonthMethod1], TM1.[MaintenanceOccursTabSelected]"
''' <summary>
''' True while the row being processed in Update is a deleted one; set by ReadRow.
''' </summary>
Private _Gxremove As Boolean
Private _Condition As Boolean
End Class
