' Moves rows between the eaMobileMove table and a typed dataset: it loads every row, a page of
' rows or one row by ID, counts rows, and writes added, changed or deleted rows back. Each public
' entry point calls InitializeMembers to build a fresh DataStore and reset per-call fields, gets a
' connection tied to the current transaction, points the shared eaMobileMoveSet and
' roweaMobileMove fields at the caller's data, and finishes with Cleanup. Loading runs a scan: a
' query is built, ScanLoad copies the reader's current record into roweaMobileMove, and LoadData
' adds that row and moves on until the reader ends or maxRows rows are taken. Update writes each
' changed row inside one database transaction, checking the stored row under an update lock first
' and raising Updating and Updated events around each write. All calls on one instance share these
' fields, so calls on the same instance must not overlap.
Option Explicit On 
Option Strict On

Imports System.Data
Imports System.Data.SqlTypes

Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Utils.StringUtil
Imports System.Reflection.Assembly
Imports Deklarit 
Imports Deklarit.Utils.Mode
Imports System.Runtime.Serialization

''' <summary>
''' Implements IDataAdapter so generic ADO.NET callers can use Fill and Update; its mapping members
''' are fixed and do not affect loading.
''' </summary>
Public Class eaMobileMoveDataAdapter
	Inherits System.Object
	Implements IDataAdapter, IeaMobileMoveDataAdapter

	''' <summary>
	''' Dataset being filled or saved; every entry point replaces it with the caller's dataset
	''' before any scan or write.
	''' </summary>
	Private eaMobileMoveSet As eaMobileMoveDataSet
	''' <summary>
	''' When this is Nothing at Initialize, it is taken from the thread's named transaction data
	''' slot.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction

	''' <summary>
	''' Shared cursor row: a detached scratch row during scans, the loop variable in Update, and the
	''' row every SQL helper reads its values from.
	''' </summary>
	Private roweaMobileMove As eaMobileMoveDataSet.eaMobileMoveRow	
	''' <summary>
	''' Created only by GetFillParameters; once it exists, Fill(dataSet) treats its first value as
	''' an ID and loads just that row.
	''' </summary>
	Private fillDataParameters As System.Data.Common.DbParameter()
	
	Public Sub New()
    End Sub
    
    ''' <summary>
    ''' Runs at the start of every public operation, because Cleanup disposes the previous
    ''' DataStore.
    ''' </summary>
    Private Sub InitializeMembers()
    	' allocate in memory new instances of DataSet, DataSource object, Connection
    	' and other resources shared by members of this instance
     	eaMobileMoveSet = New eaMobileMoveDataSet() 
     	
     	Me.Initialize()
		' The store is given the same transaction slot name that Initialize reads, and is
		' recreated on every call.
		dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

	Public Property Transaction As IDbTransaction
    	Get
    		Return daCurrentTransaction
    	End Get
    	Set
    		daCurrentTransaction = value
		End Set
	End Property
	
	''' <summary>
	''' Always reports Passthrough; assigned values are ignored.
	''' </summary>
	Public Property MissingMappingAction As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
    	Get
    		Return System.Data.MissingMappingAction.Passthrough
    	End Get
    	Set
    	End Set
	End Property

	''' <summary>
	''' Always reports Ignore; assigned values are ignored.
	''' </summary>
	Public Property MissingSchemaAction As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
    	Get
    		Return System.Data.MissingSchemaAction.Ignore
    	End Get
    	Set
    	End Set
	End Property

	''' <summary>
	''' A new empty collection is returned on every read, so mappings added to it are never kept.
	''' </summary>
	Public ReadOnly Property TableMappings As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
    	get
    		Return New System.Data.Common.DataTableMappingCollection()
    	end get
	End Property

	''' <summary>
	''' Runs no query and ignores schemaType: it copies the tables already in dataSet into an array.
	''' An empty dataset gives Dim dTable(-1), a zero-length array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		Dim dTable(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(dTable,0)
		Return dTable
	End Function

	''' <summary>
	''' Reads the eaMobileMoveID column of the current record, converts it to Long, and fills that
	''' single row, throwing if it is not found.
	''' </summary>
	Public Overridable Overloads Function Fill(dataSet As eaMobileMoveDataSet, dataRecord As System.Data.IDataRecord) As Integer
		Return Fill(dataSet, CLng(dataRecord("eaMobileMoveID")))
	End Function
	Public Overridable Overloads Function Fill(dataSet As eaMobileMoveDataSet, dataRecord As DataRow) As Integer
		Return Fill(dataSet, CLng(dataRecord("eaMobileMoveID")))
	End Function

	''' <summary>
	''' Returns 0 in every case; a missing row is reported only by the exception, whose message
	''' combines a resource text with the table's display name.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileMoveDataSet, ByVal eaMobileMoveID as Int64) as Integer Implements IeaMobileMoveDataAdapter.Fill
		if (Not FillByeaMobileMoveID(dataSet, eaMobileMoveID)) then
			throw new eaMobileMoveNotFoundException(string.Format( _
                System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), _
       			resourceManagerTables.GetString("eaMobileMove")))
		End If
		return 0
	End Function

	Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileMoveDataSet) As Integer Implements IeaMobileMoveDataAdapter.Fill
		' The parameter's Value must be set, and its text must parse as Int64; otherwise ToString
		' or Parse throws.
		if fillDataParameters IsNot Nothing then
			Fill(dataSet, Int64.Parse(fillDataParameters(0).Value.ToString()))
		Else
			Try
				Me.InitializeMembers()
				connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
				eaMobileMoveSet = dataSet				
				' startRow 0 and maxRows -1 select the whole table without TOP or paging.
				LoadChildeamobilemove(0, -1)
				' Accepting changes marks the loaded rows Unchanged, so a later Update does not
				' insert them again.
				dataSet.AcceptChanges
			Finally
				Me.Cleanup()
			End Try			
		End if
        	return 0
	End Function		

	''' <summary>
	''' Returns True when at least one row with this ID was loaded. The new row is never added to
	''' the table; it only carries the ID that ScanByeaMobileMoveID binds as a parameter.
	''' </summary>
	Public Overridable Overloads Function FillByeaMobileMoveID(ByVal dataSet As eaMobileMoveDataSet,ByVal eaMobileMoveID as Int64) as Boolean Implements IeaMobileMoveDataAdapter.FillByeaMobileMoveID
		Me.InitializeMembers()
		connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
		eaMobileMoveSet = dataSet	
		roweaMobileMove = eaMobileMoveSet.eaMobileMove.NeweaMobileMoveRow()
		roweaMobileMove.eaMobileMoveID = eaMobileMoveID
		Try
			Me.LoadByeaMobileMoveID(0, -1)
			dataSet.AcceptChanges
		Finally
          		Me.Cleanup()
		End Try
		' RcdFound58 is set by LoadDataeamobilemove, and Cleanup does not reset it, so it can
		' still be read after the Finally block.
		if RcdFound58 =0 then
			return false
		else
			return true 
		end if				
	End Function

	''' <summary>
	''' A typed dataset is filled directly. Any other dataset is loaded through a temporary typed
	''' set and then merged in, and Merge adds the missing table and columns.
	''' </summary>
	Public Overridable Overloads Function Fill(dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IeaMobileMoveDataAdapter.Fill
		eaMobileMoveSet = TryCast(dataSet, eaMobileMoveDataSet)
		If eaMobileMoveSet IsNot Nothing Then
			Return Fill(eaMobileMoveSet)
		Else
			eaMobileMoveSet = New eaMobileMoveDataSet()
			Fill(eaMobileMoveSet)
			dataSet.Merge(eaMobileMoveSet)
			Return 0
		End if
	End Function				
	
	''' <summary>
	''' startRow is zero-based. For example, startRow 20 and maxRows 10 return ROW_NUMBER 21 to 30.
	''' A negative maxRows returns every row and ignores startRow. maxRows 0 with startRow 0 builds
	''' TOP 0, so no rows are loaded.
	''' </summary>
	Public Overridable Overloads Function FillPage(ByVal dataSet As eaMobileMoveDataSet, ByVal startRow as Integer, ByVal maxRows as Integer) as Integer Implements IeaMobileMoveDataAdapter.FillPage
		Me.InitializeMembers()
		connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
		eaMobileMoveSet = dataSet
		Try
			LoadChildeamobilemove(startRow, maxRows)
			dataSet.AcceptChanges
		Finally
			Me.Cleanup()
		End Try							
        	return 0   
	End Function

	''' <summary>
	''' Has its own InitializeMembers and Cleanup pair, so it can be called independently of Fill.
	''' </summary>
	Public Overridable Function GetRecordCount() As Integer Implements IeaMobileMoveDataAdapter.GetRecordCount
		Try
			Me.InitializeMembers()
			return GetInternalRecordCount()
		Finally
			Me.Cleanup()
		End Try				
	End Function		

	Private Function GetInternalRecordCount() As Integer 
		connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' NOLOCK lets the count include rows that other transactions have not yet committed.
		cmeaMobileMoveSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [eaMobileMove] WITH (NOLOCK) ", false)
		eaMobileMoveSelect1 = cmeaMobileMoveSelect1.FetchData()

		' A NULL first column is counted as 0.
		If eaMobileMoveSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = eaMobileMoveSelect1.GetInt32(0)
		End If

		eaMobileMoveSelect1.Close()

		return recordCount
	End Function
	
	''' <summary>
	''' On the first call, builds one Int64 parameter through the SqlClient provider factory. Later
	''' calls return the same cached array, so setting its Value changes what Fill(dataSet) loads.
	''' </summary>
	Public Overridable Function GetFillParameters As IDataParameter() Implements IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim param As System.Data.Common.DbParameter			
			param = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
			param.ParameterName = "eaMobileMoveID"
			param.DbType = DbType.Int64
			fillDataParameters = New System.Data.Common.DbParameter(){param}
		end if	
    	return fillDataParameters
	End Function
	
	''' <summary>
	''' CType throws InvalidCastException for a dataset that is not the typed one. A Nothing dataset
	''' passes the cast and reaches the ArgumentException branch after the connection is opened.
	''' </summary>
	Public Overridable Overloads Function Update(dataSet As DataSet) As Integer Implements IDataAdapter.Update, IeaMobileMoveDataAdapter.Update
		Dim typedSet As eaMobileMoveDataSet = CType(dataSet, eaMobileMoveDataSet)
		Me.InitializeMembers()
		eaMobileMoveSet =  typedSet

		connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)

		
			If eaMobileMoveSet IsNot Nothing Then
				Try
					' Every row written in the loop below shares this transaction, so they are
					' committed or rolled back together.
					connDefault.BeginTransaction

					
					' The loop variable is the roweaMobileMove field itself, so the insert, update
					' and delete helpers read the current row through it.
					For Each roweaMobileMove In eaMobileMoveSet.eaMobileMove
											
						' Rows the helper reports as unchanged are skipped. Added rows are
						' inserted, deleted rows are removed, and all other changed rows are
						' updated.
						If Deklarit.Data.Helpers.IsRowChanged(roweaMobileMove) Then
							Me.ReadRoweaMobileMove()
							If roweaMobileMove.RowState = DataRowState.Added Then
							   Me.InserteaMobileMove()
							Else
								If Me._Gxremove Then
								    Me.Delete()
								Else
								    Me.UpdateeaMobileMove()
								End If
							End If
						End If				
					Next		
											
					' Changes are accepted before Commit, still inside the Try, so a failing
					' Commit also reaches the Rollback below.
					dataSet.AcceptChanges
					connDefault.Commit
				Catch ex As System.Exception
					' Any failure in any row, including concurrency exceptions, undoes every write
					' made in this call before the exception is rethrown.
					connDefault.Rollback()
					Throw ex
				Finally
           			Me.Cleanup()
				End Try
			Else
				Me.Cleanup()
				Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
			End If
		
		Return 0
	End Function
	
	Private Sub LoadRoweaMobileMove()
		Me.AddRoweaMobileMove()			
	End Sub

	' Entity properties
    Dim _Gxremove As Boolean
	
	''' <summary>
	''' Captures the original column values that CheckOptimisticConcurrencyeamobilemove compares
	''' with the database. Added rows have no Original version, so their current values are used
	''' instead.
	''' </summary>
	Private Sub ReadRoweaMobileMove()
			Gx_mode = FromRowState(roweaMobileMove.RowState)
			if roweaMobileMove.RowState <> DataRowState.Added then
			m__eaMobileMoveAssetNoOriginal = roweaMobileMove.Item("eaMobileMoveAssetNo",DataRowVersion.Original)
			m__eaMobileMoveLocationCodeOriginal = roweaMobileMove.Item("eaMobileMoveLocationCode",DataRowVersion.Original)
			m__eaMobileMoveSiteCodeOriginal = roweaMobileMove.Item("eaMobileMoveSiteCode",DataRowVersion.Original)
		else
			m__eaMobileMoveAssetNoOriginal = roweaMobileMove.Item("eaMobileMoveAssetNo")
			m__eaMobileMoveLocationCodeOriginal = roweaMobileMove.Item("eaMobileMoveLocationCode")
			m__eaMobileMoveSiteCodeOriginal = roweaMobileMove.Item("eaMobileMoveSiteCode")
		end if	
		' A deleted row's current version cannot be read, so the cursor is replaced with a clone
		' built from its original values so that key fields can be read.
		_Gxremove = roweaMobileMove.RowState = DataRowState.Deleted
		if _Gxremove then ' delete record - load values for key fields
			roweaMobileMove = CType(DataSetUtil.CloneOriginalDataRow(roweaMobileMove), eaMobileMoveDataSet.eaMobileMoveRow)
		end if
	End Sub

	''' <summary>
	''' Set to 1 when the last read produced a row and to 0 otherwise. FillByeaMobileMoveID reports
	''' it as its result.
	''' </summary>
	Private RcdFound58 as short	
	Private IsModified as short	
	Private recordCount as Integer

	Private scmdbuf as string
	''' <summary>
	''' Column order here must match reader indexes 0 to 3 used by ScanLoadeamobilemove.
	''' </summary>
	Private ReadOnly m_SelectString58 As String = "TM1.[eaMobileMoveID], TM1.[eaMobileMoveAssetNo], TM1.[eaMobileMoveLocationCode], TM1.[eaMobileMoveSiteCode]"

	Private m_WhereString as string
	Private sMode58 As StatementType


    Private dsDefault As DataStore

	''' <summary>
	''' Looks up the cursor row's ID and, if it is found, overwrites the cursor's four columns with
	''' the stored values and sets RcdFound58 to 1. Otherwise RcdFound58 is set to 0.
	''' </summary>
	Private Sub GetByPrimaryKey()

		Dim datareader As System.Data.IDataReader			
		
		Dim localCommand As ReadWriteCommand
		
		localCommand = Me.connDefault.GetCommand("SELECT [eaMobileMoveID], [eaMobileMoveAssetNo], [eaMobileMoveLocationCode], [eaMobileMoveSiteCode] FROM [eaMobileMove] WITH (NOLOCK) WHERE [eaMobileMoveID] = @eaMobileMoveID ", False)		
		' Parameters are added only when the command comes back without any, so a command returned
		' with its parameters already attached does not get duplicates.
		If localCommand.IDbCommand.Parameters.Count = 0 Then
			localCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveID", System.Data.DbType.Int64))
		End If

		localCommand.SetParameter(0, roweaMobileMove("eaMobileMoveID"))
		
		datareader = localCommand.FetchData()
		
		If localCommand.HasMoreRows Then
			RcdFound58 = 1
			roweaMobileMove("eaMobileMoveID") = CType(Me.dsDefault.Db.GetInt64(datareader,0), Object)
			roweaMobileMove("eaMobileMoveAssetNo") = CType(Me.dsDefault.Db.GetString(datareader,1), Object)
			roweaMobileMove("eaMobileMoveLocationCode") = CType(Me.dsDefault.Db.GetString(datareader,2), Object)
			roweaMobileMove("eaMobileMoveSiteCode") = CType(Me.dsDefault.Db.GetString(datareader,3), Object)
			
			sMode58 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode58
		Else
			RcdFound58 = 0
		End If
		
		datareader.Close()	
	End Sub

	''' <summary>
	''' Skipped for inserts. For updates and deletes, the stored row is read WITH (UPDLOCK) inside
	''' Update's transaction, and the write is refused if the row is locked, missing, or if any of
	''' the three text columns differs from the value captured by ReadRoweaMobileMove. For example,
	''' a captured LocationCode "A" and a stored "B" raise DataChangedException, and Update rolls
	''' back.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyeamobilemove()
		Dim datareader As System.Data.IDataReader
		If Gx_mode <> StatementType.Insert Then
			Dim localCommand As ReadWriteCommand
			
			localCommand = Me.connDefault.GetCommand("SELECT [eaMobileMoveID], [eaMobileMoveAssetNo], [eaMobileMoveLocationCode], [eaMobileMoveSiteCode] FROM [eaMobileMove] WITH (UPDLOCK) WHERE [eaMobileMoveID] = @eaMobileMoveID ", False)
			If localCommand.IDbCommand.Parameters.Count = 0 Then
				localCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveID", System.Data.DbType.Int64))
			End If

			localCommand.SetParameter(0, roweaMobileMove("eaMobileMoveID"))			
			datareader = localCommand.FetchData()
			
			If localCommand.Locked Then
				datareader.Close()
				Throw New eaMobileMoveDataLockedException( _
					 string.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("eaMobileMove")))
			End If
			
			' The ID is not compared because it is the WHERE key of this query.
			If (Not localCommand.HasMoreRows) OrElse Not StringUtil.ObjectStringEquals( m__eaMobileMoveAssetNoOriginal, dsDefault.Db.GetString( datareader, 1)) OrElse Not StringUtil.ObjectStringEquals( m__eaMobileMoveLocationCodeOriginal, dsDefault.Db.GetString( datareader, 2)) OrElse Not StringUtil.ObjectStringEquals( m__eaMobileMoveSiteCodeOriginal, dsDefault.Db.GetString( datareader, 3)) Then 
				datareader.Close()
				Throw New eaMobileMoveDataChangedException( _
					 string.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("eaMobileMove")))
			End If					
			
		    datareader.Close()
		End if				
	End Sub

	''' <summary>
	''' The ID column is left out because the database generates it. SCOPE_IDENTITY returns a
	''' decimal, so it is read with GetDecimal, converted to Int64, and written back into the row.
	''' </summary>
	Private Sub InserteaMobileMove()
		Me.CheckOptimisticConcurrencyeamobilemove()
		Me.AfterConfirmeamobilemove()
		Dim datareader As System.Data.IDataReader
		Dim localCommand As ReadWriteCommand
		localCommand = Me.connDefault.GetCommand("INSERT INTO [eaMobileMove] ([eaMobileMoveAssetNo], [eaMobileMoveLocationCode], [eaMobileMoveSiteCode]) VALUES (@eaMobileMoveAssetNo, @eaMobileMoveLocationCode, @eaMobileMoveSiteCode); SELECT SCOPE_IDENTITY()", False)

		If localCommand.IDbCommand.Parameters.Count = 0 Then
			' Parameter order must match the SetParameter indexes 0 to 2 below. Each text
			' parameter is sized at 50.
			localCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveAssetNo", System.Data.DbType.String, 50))
			localCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveLocationCode", System.Data.DbType.String, 50))
			localCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveSiteCode", System.Data.DbType.String, 50))
		End If
		localCommand.ErrorMask = localCommand.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
		localCommand.SetParameter(0, roweaMobileMove("eaMobileMoveAssetNo"))
		localCommand.SetParameter(1, roweaMobileMove("eaMobileMoveLocationCode"))
		localCommand.SetParameter(2, roweaMobileMove("eaMobileMoveSiteCode"))
		datareader = localCommand.FetchData()
		roweaMobileMove.eaMobileMoveID = Convert.ToInt64(datareader.GetDecimal(0))
		datareader.Close()
		' Updated is raised after the write, and Updating was raised earlier by
		' AfterConfirmeamobilemove, so handlers see both sides of each write.
		OneaMobileMoveUpdated(New eaMobileMoveEventArgs(roweaMobileMove, StatementType.Insert))
		Me.EndLevelEamobilemove()
	End Sub

	Private Sub UpdateeaMobileMove()
		Me.CheckOptimisticConcurrencyeamobilemove()
		Me.AfterConfirmeamobilemove()
		Dim localCommand As ReadWriteCommand
		' The ID is bound last, as index 3, because it appears only in the WHERE clause.
		localCommand = Me.connDefault.GetCommand("UPDATE [eaMobileMove] SET [eaMobileMoveAssetNo]=@eaMobileMoveAssetNo, [eaMobileMoveLocationCode]=@eaMobileMoveLocationCode, [eaMobileMoveSiteCode]=@eaMobileMoveSiteCode  WHERE [eaMobileMoveID] = @eaMobileMoveID", False)

		If localCommand.IDbCommand.Parameters.Count = 0 Then
			localCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveAssetNo", System.Data.DbType.String, 50))
			localCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveLocationCode", System.Data.DbType.String, 50))
			localCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveSiteCode", System.Data.DbType.String, 50))
			localCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveID", System.Data.DbType.Int64))
		End If
		localCommand.SetParameter(0, roweaMobileMove("eaMobileMoveAssetNo"))
		localCommand.SetParameter(1, roweaMobileMove("eaMobileMoveLocationCode"))
		localCommand.SetParameter(2, roweaMobileMove("eaMobileMoveSiteCode"))
		localCommand.SetParameter(3, roweaMobileMove("eaMobileMoveID"))
		localCommand.ExecuteStmt()
		OneaMobileMoveUpdated(New eaMobileMoveEventArgs(roweaMobileMove,StatementType.Update))
		Me.EndLevelEamobilemove()
	End Sub
	
	'Delete
	Private Sub Delete()
		' Setting Delete mode makes the concurrency check run and makes the Updating event report
		' a delete.
		Gx_mode = StatementType.Delete
		Me.CheckOptimisticConcurrencyeamobilemove()
		Me.AfterConfirmeamobilemove()
		Dim localCommand As ReadWriteCommand
		
		localCommand = Me.connDefault.GetCommand("DELETE FROM [eaMobileMove]  WHERE [eaMobileMoveID] = @eaMobileMoveID", False)

		If localCommand.IDbCommand.Parameters.Count = 0 Then
			localCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveID", System.Data.DbType.Int64))
		End If
		' Adds the ForeignKey flag to the command's error mask before the statement runs.
		localCommand.ErrorMask = localCommand.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		localCommand.SetParameter(0, roweaMobileMove("eaMobileMoveID"))
		localCommand.ExecuteStmt()
		OneaMobileMoveUpdated(New eaMobileMoveEventArgs(roweaMobileMove,StatementType.Delete))
		roweaMobileMove.Delete()
		' The statement mode is saved and restored around EndLevelEamobilemove, so Gx_mode ends as
		' it was when the delete finished.
		sMode58 = Gx_mode
		Gx_mode = StatementType.Delete
		Me.EndLevelEamobilemove()
		Gx_mode = sMode58

	End Sub

	Private Sub EndLevelEamobilemove()			
		IsModified = 0
	End Sub	

	''' <summary>
	''' Builds one of three query forms. startRow 0 and maxRows 5 give TOP 5. startRow 10 and
	''' maxRows 5 wrap the query in ROW_NUMBER and keep rows 11 to 15. A negative maxRows selects
	''' every matching row. The numbers are joined into the SQL text, while the ID is bound as a
	''' parameter.
	''' </summary>
	Private Sub ScanByeaMobileMoveID(ByVal startRow as Integer, ByVal maxRows as Integer)
		m_WhereString = " WHERE TM1.[eaMobileMoveID] = @eaMobileMoveID"
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString58 & "  FROM [eaMobileMove] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[eaMobileMoveID]" 
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString58 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[eaMobileMoveID] ) AS DK_PAGENUM   FROM [eaMobileMove] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow+1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If
			
		Else
			scmdbuf = "SELECT " & m_SelectString58 & " FROM [eaMobileMove] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[eaMobileMoveID] "
		End If
		cmeaMobileMoveSelect4 = connDefault.GetCommand(scmdbuf, false)
		
		If cmeaMobileMoveSelect4.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileMoveSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveID", System.Data.DbType.Int64))
		End If

		' The ID is taken from the scratch row that FillByeaMobileMoveID created.
		cmeaMobileMoveSelect4.SetParameter(0, roweaMobileMove("eaMobileMoveID"))
		eaMobileMoveSelect4 = cmeaMobileMoveSelect4.FetchData()				
		' Clears the found flag before ScanLoadeamobilemove copies the first record, if there is
		' one, and LoadDataeamobilemove adds the rows.
		RcdFound58 = 0
		ScanLoadeamobilemove()
		LoadDataeamobilemove(maxRows)			
	End Sub
	
	''' <summary>
	''' Same query forms as ScanByeaMobileMoveID, but with no WHERE clause and therefore no
	''' parameters.
	''' </summary>
	Private Sub ScanStarteamobilemove (ByVal startRow as Integer, ByVal maxRows as Integer)
		m_WhereString = ""
		If maxRows >= 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString58 & "  FROM [eaMobileMove] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[eaMobileMoveID]" 
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString58 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[eaMobileMoveID] ) AS DK_PAGENUM   FROM [eaMobileMove] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow+1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If
			
		Else
			scmdbuf = "SELECT " & m_SelectString58 & " FROM [eaMobileMove] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[eaMobileMoveID] "
		End If
		cmeaMobileMoveSelect4 = connDefault.GetCommand(scmdbuf, false)
		
		
		eaMobileMoveSelect4 = cmeaMobileMoveSelect4.FetchData()				
		RcdFound58 = 0
		ScanLoadeamobilemove()
		LoadDataeamobilemove(maxRows)
	End Sub
	
	Private Sub ScanNexteamobilemove()
		' Stores whether the reader moved to another record, which ScanLoadeamobilemove then
		' tests.
		cmeaMobileMoveSelect4.HasMoreRows = eaMobileMoveSelect4.Read()
		RcdFound58 = 0
		ScanLoadeamobilemove()
	End Sub		

	''' <summary>
	''' Copies the reader's current record, by column position, into the cursor row, which at this
	''' point is a row not yet added to the table.
	''' </summary>
	Private Sub ScanLoadeamobilemove()
	 	Gx_mode = StatementType.Select
		If cmeaMobileMoveSelect4.HasMoreRows Then
			RcdFound58 = 1
			roweaMobileMove("eaMobileMoveID") = CType(Me.dsDefault.Db.GetInt64(eaMobileMoveSelect4,0), Object)
			roweaMobileMove("eaMobileMoveAssetNo") = CType(Me.dsDefault.Db.GetString(eaMobileMoveSelect4,1), Object)
			roweaMobileMove("eaMobileMoveLocationCode") = CType(Me.dsDefault.Db.GetString(eaMobileMoveSelect4,2), Object)
			roweaMobileMove("eaMobileMoveSiteCode") = CType(Me.dsDefault.Db.GetString(eaMobileMoveSelect4,3), Object)
		End If			
	End Sub
	
	''' <summary>
	''' Closes the reader at the end of a scan.
	''' </summary>
	Private Sub ScanEndeamobilemove()	
		eaMobileMoveSelect4.Close()
	End Sub

	Private Sub AfterConfirmeamobilemove()
		Me.OneaMobileMoveUpdating(New eaMobileMoveEventArgs(roweaMobileMove,Gx_mode))
	End Sub

	Private Sub createNewRoweaMobileMove()
		roweaMobileMove = eaMobileMoveSet.eaMobileMove.NeweaMobileMoveRow()
	End Sub

	''' <summary>
	''' The scratch row is created before scanning so that ScanLoadeamobilemove has a row to copy
	''' into.
	''' </summary>
	Private Sub LoadChildeamobilemove(ByVal startRow as Integer, ByVal maxRows as Integer)
		CreateNewRoweaMobileMove()
		' The dataset's EnforceConstraints value is saved and restored around the bulk load so it
		' ends as it was.
		Dim enforceConstraints as Boolean = eaMobileMoveSet.EnforceConstraints
		eaMobileMoveSet.eaMobileMove.BeginLoadData()
		ScanStarteamobilemove(startRow, maxRows)
		eaMobileMoveSet.eaMobileMove.EndLoadData()
		eaMobileMoveSet.EnforceConstraints = enforceConstraints
	End Sub

	''' <summary>
	''' Adds each scanned row and stops when the reader ends or when maxRows rows are added. For
	''' example, maxRows 2 over records A, B, C adds A and B and leaves C. With -1 the count never
	''' matches, so every record is added. RcdFound58 ends as 1 if any row was added.
	''' </summary>
	Private Sub LoadDataeamobilemove(ByVal maxRows as Integer)
		Dim rows as Integer = 0
		If RcdFound58 <> 0 Then
				ScanLoadeamobilemove()
			
			Do While (RcdFound58 <> 0) AndAlso rows <> maxRows
				rows = rows + 1
				LoadRoweaMobileMove()	
				createNewRoweaMobileMove()
				ScanNexteamobilemove()
			LOOP
		End If		
		If rows > 0 Then
			RcdFound58 = 1
		End If
		ScanEndeamobilemove()
		' Leaves the cursor on the last row in the table rather than on the unused scratch row.
		If eaMobileMoveSet.eaMobileMove.Count > 0 Then
			roweaMobileMove = eaMobileMoveSet.eaMobileMove(eaMobileMoveSet.eaMobileMove.Count-1)
	    End If		
	End Sub

	
	''' <summary>
	''' Works like LoadChildeamobilemove but does not create a new scratch row, because
	''' FillByeaMobileMoveID has already made one holding the ID.
	''' </summary>
	Private Sub LoadByeaMobileMoveID(ByVal startRow as Integer, ByVal maxRows as Integer)
		Dim enforceConstraints as Boolean = eaMobileMoveSet.EnforceConstraints
		eaMobileMoveSet.eaMobileMove.BeginLoadData()
		ScanByeaMobileMoveID(startRow, maxRows)
		eaMobileMoveSet.eaMobileMove.EndLoadData()
		eaMobileMoveSet.EnforceConstraints = enforceConstraints			
		If eaMobileMoveSet.eaMobileMove.Count > 0 Then
			roweaMobileMove = eaMobileMoveSet.eaMobileMove(eaMobileMoveSet.eaMobileMove.Count-1)
	    End If				
	End Sub

	Private Sub AddRoweaMobileMove()
		eaMobileMoveSet.eaMobileMove.AddeaMobileMoveRow(roweaMobileMove)
	End Sub


	''' <summary>Event raised whenever the DataAdapter updates a row.</summary>
	Public Event eaMobileMoveUpdated As eaMobileMoveUpdateEventHandler
		
	Private Sub OneaMobileMoveUpdated(e As eaMobileMoveEventArgs)
		' The event is raised only when at least one handler is attached.
		If Not eaMobileMoveUpdatedEvent Is Nothing Then
			RaiseEvent eaMobileMoveUpdated(Me, e)
		End If	
	End Sub

	''' <summary>Event raised when the DataAdapter is updating a row.</summary>
	Public Event eaMobileMoveUpdating As eaMobileMoveUpdateEventHandler

	Private Sub OneaMobileMoveUpdating(e As eaMobileMoveEventArgs)
		If Not eaMobileMoveUpdatingEvent Is Nothing Then
			RaiseEvent eaMobileMoveUpdating(Me, e)
		End If
	End Sub

	''' <summary>
	''' Gives handlers the row being written and its statement type. Row can be reassigned, while
	''' StatementType is read-only.
	''' </summary>
	Public Class eaMobileMoveEventArgs
		Inherits EventArgs

		Private m_statementType As StatementType
		Private m_dataRow As eaMobileMoveDataSet.eaMobileMoveRow

		Public Sub New(Row As eaMobileMoveDataSet.eaMobileMoveRow, statementType As StatementType)
			m_dataRow = Row
			m_statementType = statementType
		End Sub

		Public ReadOnly Property StatementType As StatementType 
			Get
				Return m_statementType
			End Get 
		End Property

		Public Property Row As eaMobileMoveDataSet.eaMobileMoveRow 
			Get
				Return m_dataRow
			End Get
			Set 
				m_dataRow = value
			end set
		End Property
	End Class

''' <summary>
''' Raised by Fill when no row exists for the requested ID. The protected constructor supports
''' deserialization.
''' </summary>
<Serializable()> _
Public Class eaMobileMoveNotFoundException
Inherits Deklarit.DataNotFoundException
Public Sub New()
	MyBase.New()
End Sub
Public Sub New(message As String)
	MyBase.New(message)
End Sub
Public Sub New(message As String, inner As System.Exception)
	MyBase.New(message, inner)
End Sub
Protected Sub New(info As SerializationInfo, context As StreamingContext)
	MyBase.New(info, context)
End Sub
End Class

''' <summary>
''' Raised by CheckOptimisticConcurrencyeamobilemove when the command reports the row as locked.
''' </summary>
<Serializable()> _
Public Class eaMobileMoveDataLockedException
Inherits Deklarit.DataLockedException
Public Sub New()
	MyBase.New()
End Sub
Public Sub New(message As String)
	MyBase.New(message)
End Sub
Public Sub New(message As String, inner As System.Exception)
	MyBase.New(message, inner)
End Sub
Protected Sub New(info As SerializationInfo, context As StreamingContext)
	MyBase.New(info, context)
End Sub
End Class

''' <summary>
''' Raised when the stored row is missing or differs from the captured original values.
''' </summary>
<Serializable()> _
Public Class eaMobileMoveDataChangedException
Inherits Deklarit.DataChangedException
Public Sub New()
	MyBase.New()
End Sub
Public Sub New(message As String)
	MyBase.New(message)
End Sub
Public Sub New(message As String, inner As System.Exception)
	MyBase.New(message, inner)
End Sub
Protected Sub New(info As SerializationInfo, context As StreamingContext)
	MyBase.New(info, context)
End Sub
End Class


	Public Delegate Sub eaMobileMoveUpdateEventHandler(sender As Object, e As eaMobileMoveEventArgs)

''' <summary>
''' Called from every public operation, in a Finally block where there is one. Because the store is
''' disposed here, InitializeMembers must build a new one before the next call.
''' </summary>
Protected Sub Cleanup()
       'closes and cleans up any resources used by data store
       dsDefault.Dispose()
End Sub

	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	Private connDefault As ReadWriteConnection

	Private cmeaMobileMoveSelect1 As ReadWriteCommand
	Private eaMobileMoveSelect1 As System.Data.IDataReader
	Private cmeaMobileMoveSelect4 As ReadWriteCommand
	Private eaMobileMoveSelect4 As System.Data.IDataReader
	''' <summary>
	''' Current statement type. It decides whether the concurrency check runs and which type the
	''' events report.
	''' </summary>
	Private Gx_mode As StatementType
   	''' <summary>
   	''' Original column values captured by ReadRoweaMobileMove for the concurrency comparison.
   	''' </summary>
   	Private m__eaMobileMoveAssetNoOriginal As Object
   	Private m__eaMobileMoveLocationCodeOriginal As Object
   	Private m__eaMobileMoveSiteCodeOriginal As Object

   	''' <summary>
   	''' Resets the per-call fields. Messages come from the library's shared resource manager, and
   	''' table display names come from the "Tables" resources in this assembly.
   	''' </summary>
   	Private Sub Initialize()
     	resourceManager = Deklarit.Utils.ResourceManager.Instance
     	resourceManagerTables = New System.Resources.ResourceManager("Tables",
                                             GetExecutingAssembly())
    	RcdFound58 = 0
    	scmdbuf = ""
     	recordCount = 0
   		_Gxremove = false
    	m__eaMobileMoveAssetNoOriginal = new Object()
    	m__eaMobileMoveLocationCodeOriginal = new Object()
    	m__eaMobileMoveSiteCodeOriginal = new Object()
    	IsModified = 0
    	m_WhereString = ""
    	' When no transaction has been set, any transaction stored in the thread's named data slot
    	' is used. An empty slot leaves it Nothing.
    	If Transaction Is Nothing Then
			transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
   	End Sub
End Class	
