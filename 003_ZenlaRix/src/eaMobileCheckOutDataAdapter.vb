' Reads and writes rows of the eaMobileCheckOut SQL Server table through a typed data set, and
' also exposes them through the standard IDataAdapter contract. Fill methods build a SELECT by ID,
' by ContactID or over all rows, optionally paged. They then stream the reader into the data set
' one row at a time through a shared current-row field. Update walks the changed rows inside one
' transaction and sends each to insert, update or delete. Each of those first runs an optimistic
' concurrency check and raises Updating and Updated events. The private helpers pass data only
' through instance fields (current row, reader, mode, found flag, original values), so their call
' order matters. Fill, count and Update paths start with InitializeMembers and end with Cleanup,
' which disposes the store it created.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Threading
Imports System.Resources
Imports System.Globalization
Imports Deklarit.Data
Imports Deklarit.Utils

''' <summary>
''' The typed overloads do the real work, and the IDataAdapter members either delegate to them or
''' return fixed values.
''' </summary>
Public Class eaMobileCheckOutDataAdapter
	Implements System.Data.IDataAdapter
    Implements IeaMobileCheckOutDataAdapter

#Region " Declarations "

	''' <summary>
	''' Target set for the current operation. It is replaced by the caller's set at the start of
	''' each fill or update, after InitializeMembers has put an empty one here.
	''' </summary>
	Dim eaMobileCheckOutSet as eaMobileCheckOutDataSet
	''' <summary>
	''' Transaction set by the caller or, when none is set, taken from the thread data slot in
	''' Initialize. It is handed to GetReadWriteConnection so that reads and writes can join it.
	''' </summary>
	Dim daCurrentTransaction As IDbTransaction
	''' <summary>
	''' Current row shared by all persistence helpers. Scans write reader values into it, Update's
	''' loop assigns each changed row to it, and the concurrency check and write commands take their
	''' parameters from it.
	''' </summary>
	Dim roweaMobileCheckOut As eaMobileCheckOutDataSet.eaMobileCheckOutRow
    ''' <summary>
    ''' Created on the first call to GetFillParameters. Once it exists, the parameterless typed Fill
    ''' loads only the record whose ID is in the first parameter's Value.
    ''' </summary>
    Dim fillDataParameters As DbParameter()
    ''' <summary>
    ''' Column list shared by the three scan queries. Its order fixes the reader ordinals 0 to 4
    ''' that ScanLoadEamobilecheckout reads back, so a column added here must also be read there at
    ''' the matching position.
    ''' </summary>
    Private ReadOnly m_SelectString63 As String = _
 "TM1.[MobileCheckOutID], " + _
 "TM1.[MobileCheckOutAssetNo], " + _
 "TM1.[MobileCheckOutDueDate], " + _
 "TM1.[MobileCheckOutScannedDate], " + _
 "TM1.[ContactID]"
	
	Public Delegate Sub eaMobileCheckOutUpdateEventHandler(ByVal sender As Object, ByVal e As eaMobileCheckOutEventArgs)
	''' <summary>
	''' Raised after each insert, update or delete statement has run, carrying the row and its
	''' statement type.
	''' </summary>
	Public Event eaMobileCheckOutUpdated As eaMobileCheckOutUpdateEventHandler
	''' <summary>
	''' Raised after the concurrency check but before parameters are set, so values a handler writes
	''' into the row are the ones sent to the database.
	''' </summary>
	Public Event eaMobileCheckOutUpdating As eaMobileCheckOutUpdateEventHandler
	''' <summary>
	''' Carries the affected row and the kind of statement to both update events; handlers may swap
	''' the row through the settable Row property.
	''' </summary>
	Public Class eaMobileCheckOutEventArgs
		Inherits EventArgs
		Dim m_statementType As StatementType
		Dim m_dataRow As eaMobileCheckOutDataSet.eaMobileCheckOutRow
		Public Sub New (ByVal row As eaMobileCheckOutDataSet.eaMobileCheckOutRow, ByVal statementType As StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub
		
		Public ReadOnly Property StatementType As StatementType
			Get
				StatementType = m_statementType
			End Get
		End Property
		Public Property Row As eaMobileCheckOutDataSet.eaMobileCheckOutRow
			Get
				Row = m_dataRow
			End Get
			Set(ByVal Value As eaMobileCheckOutDataSet.eaMobileCheckOutRow)
				m_dataRow = Value
			End Set
		End Property
	End Class
	''' <summary>
	''' 1 when the last read produced a row, 0 otherwise. FillByMobileCheckOutID turns it into its
	''' Boolean result, and LoadDataEamobilecheckout uses it as its loop condition.
	''' </summary>
	Dim RcdFound63 as short
	Dim IsModified as short
	Dim recordCount as integer
    Dim scmdbuf as String
	''' <summary>
	''' Filter clause spliced into the scan query; empty for the unfiltered scan.
	''' </summary>
	Dim m_WhereString As String
	''' <summary>
	''' True while the row being processed in Update is a deleted row; it selects Delete instead of
	''' UpdateEamobilecheckout.
	''' </summary>
	Dim _Gxremove As Boolean
	''' <summary>
	''' Created anew in InitializeMembers for each operation and disposed by Cleanup, so it cannot
	''' be reused between calls.
	''' </summary>
	Dim dsDefault as DataStore
	Dim resourceManager as System.Resources.ResourceManager
	Dim resourceManagerTables As System.Resources.ResourceManager
	Dim connDefault as ReadWriteConnection
	Dim cmeaMobileCheckOutSelect1 as ReadWriteCommand
	Dim eaMobileCheckOutSelect1 as IDataReader
	Dim cmeaMobileCheckOutSelect2 as ReadWriteCommand
	Dim eaMobileCheckOutSelect2 as IDataReader
	''' <summary>
	''' Command and reader of the current scan. A ScanBy or ScanStart method opens them,
	''' ScanNextEamobilecheckout advances them and ScanEndEamobilecheckout closes the reader.
	''' </summary>
	Dim cmeaMobileCheckOutSelect5 as ReadWriteCommand
	Dim eaMobileCheckOutSelect5 as IDataReader
	''' <summary>
	''' Statement type of the row being written. It is set from the row state in
	''' ReadRowEamobilecheckout or forced to Delete, lets inserts skip the concurrency check, and is
	''' the type carried by the Updating event.
	''' </summary>
	Dim Gx_mode As StatementType
	Private sMode63 As StatementType
	''' <summary>
	''' These four fields hold what the row held when it was loaded, so the concurrency check can
	''' detect changes made by other writers since then.
	''' </summary>
	Private m__MobileCheckOutAssetNoOriginal As Object
	Private m__MobileCheckOutDueDateOriginal As Object
	Private m__MobileCheckOutScannedDateOriginal As Object
	Private m__ContactIDOriginal As Object
	
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Gives each operation a new empty typed set, resets the working fields and opens a new SQL
    ''' Server DataStore with the configured connection string. Callers then replace the set with
    ''' their own.
    ''' </summary>
    Private Sub InitializeMembers()
		eaMobileCheckOutSet = New eaMobileCheckOutDataSet()
		Initialize()
		dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub
	
#End Region

#Region " Properties "

    Public Property Transaction() As IDbTransaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

#End Region

#Region " IDataAdapter Interface "

    ''' <summary>
    ''' The setter discards its value, so mapping is always passthrough.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			MissingMappingAction = System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As MissingMappingAction)
		End Set
	End Property

    ''' <summary>
    ''' The setter discards its value, so the reported action is always Ignore.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As MissingSchemaAction)
		End Set
	End Property

    ''' <summary>
    ''' A new empty collection is built on each access, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			TableMappings = New DataTableMappingCollection()
		End Get
	End Property

    ''' <summary>
    ''' Returns the tables already present in the data set, copied into an array, without querying
    ''' the database.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim tables(dataSet.Tables.Count - 1) as DataTable
		dataSet.Tables.CopyTo(tables, 0)
		FillSchema = tables
    End Function

#End Region

#Region " Fill Methods "
    ''' <summary>
    ''' Takes the key from the record's MobileCheckOutID column and loads that single row, throwing
    ''' when it does not exist.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileCheckOutDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CLng(dataRecord("MobileCheckOutID")))
    End Function
    Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileCheckOutDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CLng(dataRecord("MobileCheckOutID")))
    End Function
    ''' <summary>
    ''' Loads one record by key. It throws eaMobileCheckOutNotFoundException, with a message built
    ''' from the resource strings, when no row matches; on success it returns 0, not a row count.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileCheckOutDataSet, ByVal mobileCheckOutID As Long) As Integer Implements IeaMobileCheckOutDataAdapter.Fill
        If Not FillByMobileCheckOutID(dataSet, mobileCheckOutID) Then
            Throw New eaMobileCheckOutNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("eaMobileCheckOut")))
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' With fill parameters created, this loads only the record whose ID is the first parameter's
    ''' Value, parsed from its string form. Otherwise it loads the whole table unpaged, with
    ''' startRow 0 and maxRows -1.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileCheckOutDataSet) As Integer Implements IeaMobileCheckOutDataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, Long.Parse(fillDataParameters(0).Value.ToString()))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                eaMobileCheckOutSet = dataSet
                LoadChildEamobilecheckout(0, -1)
                ' Marks the loaded rows Unchanged so that a later Update does not take them for
                ' inserts.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Fill = 0
    End Function
    Public Overridable Overloads Function FillByMobileCheckOutID(ByVal dataSet As eaMobileCheckOutDataSet, ByVal mobileCheckOutID As Long) As Boolean Implements IeaMobileCheckOutDataAdapter.FillByMobileCheckOutID
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        eaMobileCheckOutSet = dataSet
        ' A detached row that only carries the ID into the query parameter; the scan overwrites
        ' its fields, and it is not itself added to the table.
        roweaMobileCheckOut = eaMobileCheckOutSet.eaMobileCheckOut.NeweaMobileCheckOutRow()
        roweaMobileCheckOut.MobileCheckOutID = mobileCheckOutID

        Try
            LoadByMobileCheckOutID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' RcdFound63 was left at 1 by LoadDataEamobilecheckout when at least one row was loaded.
        If RcdFound63 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Loads every row for one contact, ordered by MobileCheckOutID, and returns 0 rather than the
    ''' count loaded.
    ''' </summary>
    Public Overridable Overloads Function FillByContactID(ByVal dataSet As eaMobileCheckOutDataSet, ByVal contactID As Long) As Integer Implements IeaMobileCheckOutDataAdapter.FillByContactID
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        eaMobileCheckOutSet = dataSet
        roweaMobileCheckOut = eaMobileCheckOutSet.eaMobileCheckOut.NeweaMobileCheckOutRow()
        roweaMobileCheckOut.ContactID = contactID

        Try
            LoadByContactID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Loads one page of a contact's rows. For example, startRow 20 and maxRows 10 fetch the 21st
    ''' to 30th rows by MobileCheckOutID.
    ''' </summary>
    Public Overridable Overloads Function FillPageByContactID(ByVal dataSet As eaMobileCheckOutDataSet, ByVal contactID As Long, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaMobileCheckOutDataAdapter.FillPageByContactID
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        eaMobileCheckOutSet = dataSet
        roweaMobileCheckOut = eaMobileCheckOutSet.eaMobileCheckOut.NeweaMobileCheckOutRow()
        roweaMobileCheckOut.ContactID = contactID

        Try
            LoadByContactID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    Public Overridable Function GetRecordCountByContactID(ByVal contactID As Long) As Integer Implements IeaMobileCheckOutDataAdapter.GetRecordCountByContactID
        Try
            InitializeMembers()
            ' The count uses a store opened by InitializeMembers, and Cleanup disposes it even
            ' when the query fails.
            GetRecordCountByContactID = GetInternalRecordCountByContactID(contactID)
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Counts one contact's rows with a NOLOCK read, so rows of uncommitted transactions may be
    ''' included. A NULL result is treated as 0.
    ''' </summary>
    Private Function GetInternalRecordCountByContactID(ByVal contactID As Long) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmeaMobileCheckOutSelect1 = connDefault.GetCommand( _
"SELECT COUNT(*) " + _
"FROM [eaMobileCheckOut] WITH (NOLOCK) WHERE [ContactID] = @ContactID ", False)
        ' The parameter is added only when the command has none, so a single @ContactID parameter
        ' is kept at position 0.
        If cmeaMobileCheckOutSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileCheckOutSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))
        End If
        cmeaMobileCheckOutSelect1.SetParameter(0, contactID)
        eaMobileCheckOutSelect1 = cmeaMobileCheckOutSelect1.FetchData()
        If eaMobileCheckOutSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = eaMobileCheckOutSelect1.GetInt32(0)
        End If
        eaMobileCheckOutSelect1.Close()
        GetInternalRecordCountByContactID = recordCount
    End Function
    ''' <summary>
    ''' A typed data set is filled directly. Any other DataSet is filled through a new typed data
    ''' set whose contents are then merged into it.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet as DataSet) as Integer Implements System.Data.IDataAdapter.Fill, IeaMobileCheckOutDataAdapter.Fill
		' TryCast yields Nothing for any DataSet that is not the typed set, which selects the
		' merge path below.
		eaMobileCheckOutSet = TryCast(dataSet, eaMobileCheckOutDataSet)
		If Not eaMobileCheckOutSet is Nothing Then
			Fill = Fill(eaMobileCheckOutSet)
		Else
			eaMobileCheckOutSet = New eaMobileCheckOutDataSet()
			Fill(eaMobileCheckOutSet)
			dataSet.Merge(eaMobileCheckOutSet)
			Fill = 0
		End If
	End Function
    ''' <summary>
    ''' Loads one page of the whole table. startRow 0 with maxRows 10 issues a TOP 10 query, and a
    ''' negative maxRows loads every row.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As eaMobileCheckOutDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IeaMobileCheckOutDataAdapter.FillPage
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        eaMobileCheckOutSet = dataSet

        Try
            LoadChildEamobilecheckout(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    Public Overridable Function GetRecordCount() As Integer Implements IeaMobileCheckOutDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            GetRecordCount = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmeaMobileCheckOutSelect2 = connDefault.GetCommand( _
"SELECT COUNT(*) " + _
"FROM [eaMobileCheckOut] WITH (NOLOCK) ", False)
        ' Counts the whole table under NOLOCK; a NULL result becomes 0, as in the per-contact
        ' count.
        eaMobileCheckOutSelect2 = cmeaMobileCheckOutSelect2.FetchData()
        If eaMobileCheckOutSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = eaMobileCheckOutSelect2.GetInt32(0)
        End If
        eaMobileCheckOutSelect2.Close()
        GetInternalRecordCount = recordCount
    End Function
    ''' <summary>
    ''' Creates the single Int64 MobileCheckOutID parameter only once and returns the same array
    ''' afterwards. Its existence switches the parameterless typed Fill to single-record mode.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dbFact As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim param0 As DbParameter = dbFact.CreateParameter()
            param0.ParameterName = "MobileCheckOutID"
            param0.DbType = DbType.Int64
            fillDataParameters = New DbParameter() {param0}

        End If
        Return fillDataParameters
    End Function
#End Region

#Region " Update Methods "
    ''' <summary>
    ''' Writes every changed row of the typed table in one transaction, and returns 0 rather than
    ''' the number of rows written.
    ''' </summary>
    Public Overridable Overloads Function Update(ByVal dataSet As DataSet) as Integer Implements System.Data.IDataAdapter.Update, IeaMobileCheckOutDataAdapter.Update
		InitializeMembers()
		eaMobileCheckOutSet = dataSet
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)	
		If Not eaMobileCheckOutSet Is Nothing Then	
			Try	
				connDefault.BeginTransaction()
    			' The loop variable is the shared current-row field, so every helper below works
    			' on the row being visited.
    			For Each roweaMobileCheckOut In eaMobileCheckOutSet.eaMobileCheckOut
    				If Deklarit.Data.Helpers.IsRowChanged(roweaMobileCheckOut) Then
    					' Must run before the write: it captures the original values for the
    					' concurrency check, sets the mode, and sets _Gxremove for deleted rows.
    					ReadRowEamobilecheckout()
    					If roweaMobileCheckOut.RowState = DataRowState.Added Then	
    						InsertEamobilecheckout()
    					Else
    						If _Gxremove Then
    							Delete()
    						Else
    							UpdateEamobilecheckout()
    						End If
    					End If
    				End If
    			Next
				' Changes are accepted only after the commit succeeds. If any row fails, the
				' transaction is rolled back and the rows keep their states.
				connDefault.Commit()
				dataSet.AcceptChanges()
			Catch e as Exception
				connDefault.Rollback()
				Throw e
			Finally
				Cleanup()
			End Try
		Else
			' Reached when the argument is Nothing.
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If

		Update = 0
	End Function
#End Region

#Region " Persistence Methods "
    ''' <summary>
    ''' Adds the current scanned row to the typed table.
    ''' </summary>
    Private Sub LoadRowEamobilecheckout()
        AddRowEamobilecheckout()
    End Sub
    Private Sub ReadRowEamobilecheckout() 
        ' Mode follows the row state, so added rows reach InsertEamobilecheckout with an insert
        ' mode.
        Gx_mode = Mode.FromRowState(roweaMobileCheckOut.RowState())
    	' A deleted row's current values cannot be read, so date normalisation runs only for rows
    	' that still have them.
    	If roweaMobileCheckOut.RowState <> DataRowState.Deleted Then
		' The due date keeps only its date part and the scanned date loses its milliseconds, so
		' both match what the Date and DateTime parameters store and read back.
		roweaMobileCheckOut("MobileCheckOutDueDate") = DateTimeUtil.ResetTimeObject(roweaMobileCheckOut("MobileCheckOutDueDate"))
		roweaMobileCheckOut("MobileCheckOutScannedDate") = DateTimeUtil.ResetMillisecondsObject(roweaMobileCheckOut("MobileCheckOutScannedDate"))
		End If
		' Added rows have no Original version, so their current values stand in as originals.
		If Not roweaMobileCheckOut.RowState = DataRowState.Added Then
			m__MobileCheckOutAssetNoOriginal = roweaMobileCheckOut("MobileCheckOutAssetNo", DataRowVersion.Original)
			m__MobileCheckOutDueDateOriginal = roweaMobileCheckOut("MobileCheckOutDueDate", DataRowVersion.Original)
			m__MobileCheckOutScannedDateOriginal = roweaMobileCheckOut("MobileCheckOutScannedDate", DataRowVersion.Original)
			m__ContactIDOriginal = roweaMobileCheckOut("ContactID", DataRowVersion.Original)
		Else
			m__MobileCheckOutAssetNoOriginal = roweaMobileCheckOut("MobileCheckOutAssetNo")
			m__MobileCheckOutDueDateOriginal = roweaMobileCheckOut("MobileCheckOutDueDate")
			m__MobileCheckOutScannedDateOriginal = roweaMobileCheckOut("MobileCheckOutScannedDate")
			m__ContactIDOriginal = roweaMobileCheckOut("ContactID")
		End If
    	_Gxremove = roweaMobileCheckOut.RowState = DataRowState.Deleted
    	If _Gxremove Then
    		' Deleted rows are replaced by a copy holding their original values, which Delete then
    		' uses for the key, the concurrency check and the event.
    		roweaMobileCheckOut = DataSetUtil.CloneOriginalDataRow(roweaMobileCheckOut)	
    	End If
    End Sub
    ''' <summary>
    ''' Runs after a write reports a foreign key error. It throws
    ''' xContactsForeignKeyNotFoundException when the row's ContactID is not in xContacts. When the
    ''' contact is found, it throws ForeignKeyNotFoundException with the refinterror message, so
    ''' this method never returns normally.
    ''' </summary>
    Private Sub CheckIntegrityErrorsEamobilecheckout()
    	Dim dr_xContacts As IDataReader
	Dim cm_xContacts As ReadWriteCommand = connDefault.GetCommand( _
"SELECT [ContactID] " + _
	"FROM [xContacts] WITH (NOLOCK) WHERE [ContactID] = @ContactID ", False)
		If cm_xContacts.IDbCommand.Parameters.Count = 0 Then		
			cm_xContacts.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))		
		End If
    		cm_xContacts.SetParameter(0, roweaMobileCheckOut("ContactID"))
		dr_xContacts = cm_xContacts.FetchData()	
		If Not cm_xContacts.HasMoreRows Then
			dr_xContacts.Close()
			Throw New xContactsForeignKeyNotFoundException( _
							string.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"),  resourceManagerTables.GetString("xContacts")))
		End If 
		dr_xContacts.Close()
		Throw New ForeignKeyNotFoundException( _
                       resourceManager.GetString("refinterror"))
    End Sub
    ''' <summary>
    ''' Reads the row whose key is in the current row into that same row and sets RcdFound63 to 1 or
    ''' 0. The mode saved in sMode63 is restored, so Gx_mode ends unchanged.
    ''' </summary>
    Private Sub GetByPrimaryKey()
    	Dim dr_eaMobileCheckOut As IDataReader
		Dim cm_eaMobileCheckOut As ReadWriteCommand = connDefault.GetCommand( _
"SELECT [MobileCheckOutID], " + _
	"[MobileCheckOutAssetNo], " + _
	"[MobileCheckOutDueDate], " + _
	"[MobileCheckOutScannedDate], " + _
	"[ContactID] " + _
	"FROM [eaMobileCheckOut] WITH (NOLOCK) WHERE [MobileCheckOutID] = @MobileCheckOutID ", False)
		If cm_eaMobileCheckOut.IDbCommand.Parameters.Count = 0 Then		
			cm_eaMobileCheckOut.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileCheckOutID", DbType.Int64))		
		End If
		cm_eaMobileCheckOut.SetParameter(0, roweaMobileCheckOut("MobileCheckOutID"))
		dr_eaMobileCheckOut = cm_eaMobileCheckOut.FetchData()	
		If cm_eaMobileCheckOut.HasMoreRows Then
			RcdFound63 = 1			
			roweaMobileCheckOut("MobileCheckOutID")  = dsDefault.Db.GetInt64(dr_eaMobileCheckOut, 0)
			roweaMobileCheckOut("MobileCheckOutAssetNo")  = dsDefault.Db.GetString(dr_eaMobileCheckOut, 1)
			roweaMobileCheckOut("MobileCheckOutDueDate")  = dsDefault.Db.GetDateTime(dr_eaMobileCheckOut, 2)
			roweaMobileCheckOut("MobileCheckOutScannedDate")  = dsDefault.Db.GetDateTime(dr_eaMobileCheckOut, 3)
			roweaMobileCheckOut("ContactID")  = dsDefault.Db.GetInt64(dr_eaMobileCheckOut, 4)
		    sMode63 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode63
		Else
			RcdFound63 = 0	
		End If
		dr_eaMobileCheckOut.Close()
    End Sub
    Private Sub CheckOptimisticConcurrencyEamobilecheckout()
        ' Inserted rows have no stored counterpart, so the check applies only to updates and
        ' deletes.
        If Gx_mode <> StatementType.Insert Then
        	Dim dr_eaMobileCheckOut As IDataReader
			' UPDLOCK makes the read take an update lock on the row inside the open transaction.
			Dim cm_eaMobileCheckOut As ReadWriteCommand = connDefault.GetCommand( _
"SELECT [MobileCheckOutID], " + _
	"[MobileCheckOutAssetNo], " + _
	"[MobileCheckOutDueDate], " + _
	"[MobileCheckOutScannedDate], " + _
	"[ContactID] " + _
	"FROM [eaMobileCheckOut] WITH (UPDLOCK) WHERE [MobileCheckOutID] = @MobileCheckOutID ", False)
		If cm_eaMobileCheckOut.IDbCommand.Parameters.Count = 0 Then		
			cm_eaMobileCheckOut.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileCheckOutID", DbType.Int64))		
		End If
			cm_eaMobileCheckOut.SetParameter(0, roweaMobileCheckOut("MobileCheckOutID"))
			dr_eaMobileCheckOut = cm_eaMobileCheckOut.FetchData()	
			' A locked row is reported as eaMobileCheckOutDataLockedException before any
			' comparison.
			If cm_eaMobileCheckOut.Locked Then
				dr_eaMobileCheckOut.Close()
				Throw New eaMobileCheckOutDataLockedException (String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("eaMobileCheckOut")))
			End If
			' A missing row or any differing column means another writer changed or removed the
			' record after it was read. For example, if the row was read with asset number A1 and
			' someone since stored A2, this throws eaMobileCheckOutDataChangedException and Update
			' rolls back. Due dates compare by date only; scanned dates compare as date-times.
			If cm_eaMobileCheckOut.HasMoreRows = False OrElse (Not StringUtil.ObjectStringEquals(m__MobileCheckOutAssetNoOriginal, dsDefault.Db.GetString(dr_eaMobileCheckOut, 1))) OrElse (Not DateTimeUtil.ObjectDateEquals(m__MobileCheckOutDueDateOriginal, dsDefault.Db.GetDateTime(dr_eaMobileCheckOut, 2))) OrElse (Not DateTimeUtil.ObjectDateTimeEquals(m__MobileCheckOutScannedDateOriginal, dsDefault.Db.GetDateTime(dr_eaMobileCheckOut, 3))) OrElse (Not m__ContactIDOriginal.Equals(dsDefault.Db.GetInt64(dr_eaMobileCheckOut, 4))) Then
				dr_eaMobileCheckOut.Close()
				Throw New eaMobileCheckOutDataChangedException (String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("eaMobileCheckOut")))
			End If			
			dr_eaMobileCheckOut.Close()
        End If
    End Sub
    ''' <summary>
    ''' Inserts the current row and writes back the identity the database generated, then raises
    ''' Updated.
    ''' </summary>
    Private Sub InsertEamobilecheckout()
		CheckOptimisticConcurrencyEamobilecheckout()
		AfterConfirmEamobilecheckout()
        Dim dr As IDataReader
		Dim cmd As ReadWriteCommand = connDefault.GetCommand( _
"INSERT INTO [eaMobileCheckOut] ([MobileCheckOutAssetNo], [MobileCheckOutDueDate], [MobileCheckOutScannedDate], [ContactID]) " + _
	"VALUES (@MobileCheckOutAssetNo, @MobileCheckOutDueDate, @MobileCheckOutScannedDate, @ContactID); SELECT SCOPE_IDENTITY()", False)
    	If cmd.IDbCommand.Parameters.Count = 0 Then
    		cmd.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MobileCheckOutAssetNo", DbType.String, 50))
    		cmd.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MobileCheckOutDueDate", DbType.Date))
    		cmd.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MobileCheckOutScannedDate", DbType.DateTime))
    		cmd.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@ContactID", DbType.Int64))
    	End If
    	' These mask bits make foreign key and duplicate key failures show up through
    	' cmd.ForeignKeyError and cmd.DupKey, which are checked below.
    	cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKey
    	cmd.ErrorMask  = cmd.ErrorMask Or ErrorMask.DuplicateKey
    	cmd.SetParameter(0, roweaMobileCheckOut("MobileCheckOutAssetNo"))
    	cmd.SetParameterDateObject(1, roweaMobileCheckOut("MobileCheckOutDueDate"))
    	cmd.SetParameterDateTimeObject(2, roweaMobileCheckOut("MobileCheckOutScannedDate"))
    	cmd.SetParameter(3, roweaMobileCheckOut("ContactID"))
		dr = cmd.FetchData()	
		' When the insert hits a foreign key or duplicate key error, no identity is read.
		If Not cmd.ForeignKeyError AndAlso Not cmd.DupKey Then
			' SCOPE_IDENTITY is returned as a decimal, so it is converted to Int64 and stored in
			' the row, giving the in-memory row its database key.
			roweaMobileCheckOut.MobileCheckOutID = Convert.ToInt64(dr.GetDecimal(0))
		End If
		dr.Close()
		' The reader is closed before throwing, and the ConstraintException makes Update roll back
		' the whole batch.
		If cmd.DupKey Then
			Throw New System.Data.ConstraintException(String.Format(CultureInfo.InvariantCulture, "Duplicate key in {0}.", resourceManagerTables.GetString("eaMobileCheckOut")))
		End If
		If cmd.ForeignKeyError Then	
		    CheckIntegrityErrorsEamobilecheckout()
		End If		
		OneaMobileCheckOutUpdated(New eaMobileCheckOutEventArgs(roweaMobileCheckOut, StatementType.Insert))		
		EndLevelEamobilecheckout()		
    End Sub
    ''' <summary>
    ''' Writes all four data columns of the current row over the stored record with the same
    ''' MobileCheckOutID, then raises Updated.
    ''' </summary>
    Private Sub UpdateEamobilecheckout()
        CheckOptimisticConcurrencyEamobilecheckout()
		AfterConfirmEamobilecheckout()
		Dim cmd As ReadWriteCommand = connDefault.GetCommand( _
"UPDATE [eaMobileCheckOut] SET [MobileCheckOutAssetNo]=@MobileCheckOutAssetNo, [MobileCheckOutDueDate]=@MobileCheckOutDueDate, [MobileCheckOutScannedDate]=@MobileCheckOutScannedDate, [ContactID]=@ContactID " + _
 " WHERE [MobileCheckOutID] = @MobileCheckOutID", False)
    	If cmd.IDbCommand.Parameters.Count = 0 Then
    		cmd.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MobileCheckOutAssetNo", DbType.String, 50))
    		cmd.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MobileCheckOutDueDate", DbType.Date))
    		cmd.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MobileCheckOutScannedDate", DbType.DateTime))
    		cmd.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@ContactID", DbType.Int64))
    		cmd.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MobileCheckOutID", DbType.Int64))
    	End If
    	cmd.ErrorMask = cmd.ErrorMask Or ErrorMask.ForeignKey
    	cmd.SetParameter(0, roweaMobileCheckOut("MobileCheckOutAssetNo"))
    	cmd.SetParameterDateObject(1, roweaMobileCheckOut("MobileCheckOutDueDate"))
    	cmd.SetParameterDateTimeObject(2, roweaMobileCheckOut("MobileCheckOutScannedDate"))
    	cmd.SetParameter(3, roweaMobileCheckOut("ContactID"))
    	cmd.SetParameter(4, roweaMobileCheckOut("MobileCheckOutID"))
    	cmd.ExecuteStmt()
        If cmd.ForeignKeyError Then
            CheckIntegrityErrorsEamobilecheckout()
        End If
		' Raised only after the foreign key check has let the statement stand.
		OneaMobileCheckOutUpdated(New eaMobileCheckOutEventArgs(roweaMobileCheckOut, StatementType.Update))		
		EndLevelEamobilecheckout()		
    End Sub
    ''' <summary>
    ''' Deletes the stored record whose key is in the current row (the copy of the original values
    ''' made in ReadRowEamobilecheckout).
    ''' </summary>
    Private Sub Delete()
    	' Forced here so the concurrency check runs and the Updating event reports a delete.
    	Gx_mode = StatementType.Delete
        CheckOptimisticConcurrencyEamobilecheckout()
        AfterConfirmEamobilecheckout()
		Dim cmd As ReadWriteCommand = connDefault.GetCommand( _
"DELETE FROM [eaMobileCheckOut] " + _
 " WHERE [MobileCheckOutID] = @MobileCheckOutID", False)
    	If cmd.IDbCommand.Parameters.Count = 0 Then
    		cmd.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@MobileCheckOutID", DbType.Int64))
    	End If
    	cmd.ErrorMask  = cmd.ErrorMask Or ErrorMask.ForeignKey
    	cmd.SetParameter(0, roweaMobileCheckOut("MobileCheckOutID"))
        cmd.ExecuteStmt()
        OneaMobileCheckOutUpdated(New eaMobileCheckOutEventArgs(roweaMobileCheckOut, StatementType.Delete))		
        ' Deletes the row object only after Updated handlers have seen its values.
        roweaMobileCheckOut.Delete()		
        ' Gx_mode is saved and restored around EndLevelEamobilecheckout, so it leaves this method
        ' as Delete.
        sMode63 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelEamobilecheckout()
        Gx_mode = sMode63
    End Sub
    Private Sub EndLevelEamobilecheckout()
        IsModified = 0
    End Sub
    ''' <summary>
    ''' Builds one of three query shapes: TOP n when paging starts at row 0, a ROW_NUMBER window for
    ''' later pages, or the full ordered query when maxRows is negative.
    ''' </summary>
    Private Sub ScanByMobileCheckOutID( ByVal startRow As Integer, ByVal maxRows As Integer)
    	m_WhereString = " WHERE TM1.[MobileCheckOutID] = @MobileCheckOutID" 
    	If maxRows >= 0 Then
	    	If startRow = 0 Then
    			scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString63 + "  FROM [eaMobileCheckOut] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1."+"[MobileCheckOutID]"
    		Else
		    	' ROW_NUMBER starts at 1, hence startRow + 1. With startRow 40 and maxRows 20 the
		    	' window is BETWEEN 41 AND 60.
		    	scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString63 + ", "+"ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileCheckOutID]" + " ) AS DK_PAGENUM  " + _
                    " FROM [eaMobileCheckOut] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
		    End If
    	Else
		    scmdbuf = "SELECT " + m_SelectString63 + " FROM [eaMobileCheckOut] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1."+"[MobileCheckOutID] "
        End If	
		cmeaMobileCheckOutSelect5 = connDefault.GetCommand(scmdbuf, False)	
		If cmeaMobileCheckOutSelect5.IDbCommand.Parameters.Count = 0 Then	
			cmeaMobileCheckOutSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileCheckOutID", DbType.Int64))	
		End If
		cmeaMobileCheckOutSelect5.SetParameter(0, roweaMobileCheckOut("MobileCheckOutID"))
		eaMobileCheckOutSelect5 = cmeaMobileCheckOutSelect5.FetchData()	
		' The found flag is reset, and ScanLoadEamobilecheckout sets it to 1 only if the first
		' read produced a row.
		RcdFound63 = 0
		ScanLoadEamobilecheckout()
		LoadDataEamobilecheckout(maxRows)		
    End Sub
    ''' <summary>
    ''' Same three query shapes as ScanByMobileCheckOutID, filtered on ContactID and still ordered
    ''' by MobileCheckOutID.
    ''' </summary>
    Private Sub ScanByContactID( ByVal startRow As Integer, ByVal maxRows As Integer)
    	m_WhereString = " WHERE TM1.[ContactID] = @ContactID" 
    	If maxRows >= 0 Then
	    	If startRow = 0 Then
    			scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString63 + "  FROM [eaMobileCheckOut] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1."+"[MobileCheckOutID]"
    		Else
		    	scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString63 + ", "+"ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileCheckOutID]" + " ) AS DK_PAGENUM  " + _
                    " FROM [eaMobileCheckOut] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
		    End If
    	Else
		    scmdbuf = "SELECT " + m_SelectString63 + " FROM [eaMobileCheckOut] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1."+"[MobileCheckOutID] "
        End If	
		cmeaMobileCheckOutSelect5 = connDefault.GetCommand(scmdbuf, False)	
		If cmeaMobileCheckOutSelect5.IDbCommand.Parameters.Count = 0 Then	
			cmeaMobileCheckOutSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))	
		End If
		cmeaMobileCheckOutSelect5.SetParameter(0, roweaMobileCheckOut("ContactID"))
		eaMobileCheckOutSelect5 = cmeaMobileCheckOutSelect5.FetchData()	
		RcdFound63 = 0
		ScanLoadEamobilecheckout()
		LoadDataEamobilecheckout(maxRows)		
    End Sub
    ''' <summary>
    ''' Same query shapes over the whole table; there is no filter, so no parameter is added.
    ''' </summary>
    Private Sub ScanStartEamobilecheckout( ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + _
                    m_SelectString63 + "  FROM [eaMobileCheckOut] TM1 WITH (NOLOCK)" + m_WhereString + _
                    " ORDER BY TM1.[MobileCheckOutID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString63 + _
                    ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileCheckOutID]" + _
                    " ) AS DK_PAGENUM  " + _
                    " FROM [eaMobileCheckOut] TM1 WITH (NOLOCK) " + m_WhereString + _
                    " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + _
                    " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString63 + _
            " FROM [eaMobileCheckOut] TM1 WITH (NOLOCK)" + _
            m_WhereString + " ORDER BY TM1.[MobileCheckOutID] "
        End If
        cmeaMobileCheckOutSelect5 = connDefault.GetCommand(scmdbuf, False)
        eaMobileCheckOutSelect5 = cmeaMobileCheckOutSelect5.FetchData()
        RcdFound63 = 0
        ScanLoadEamobilecheckout()
        LoadDataEamobilecheckout(maxRows)
    End Sub
    Private Sub ScanNextEamobilecheckout()
		' Advances the reader and records whether another row exists, which
		' ScanLoadEamobilecheckout relies on.
		cmeaMobileCheckOutSelect5.HasMoreRows = eaMobileCheckOutSelect5.Read()	
		RcdFound63 = 0
		ScanLoadEamobilecheckout()
    End Sub
    ''' <summary>
    ''' Copies the reader's current row into the shared row field by ordinal, following the order of
    ''' m_SelectString63. It does not add the row to the table.
    ''' </summary>
    Private Sub ScanLoadEamobilecheckout()
    	Gx_mode = StatementType.Select	
		If cmeaMobileCheckOutSelect5.HasMoreRows Then
			RcdFound63 = 1			
			roweaMobileCheckOut("MobileCheckOutID")  = dsDefault.Db.GetInt64(eaMobileCheckOutSelect5, 0)
			roweaMobileCheckOut("MobileCheckOutAssetNo")  = dsDefault.Db.GetString(eaMobileCheckOutSelect5, 1)
			roweaMobileCheckOut("MobileCheckOutDueDate")  = dsDefault.Db.GetDateTime(eaMobileCheckOutSelect5, 2)
			roweaMobileCheckOut("MobileCheckOutScannedDate")  = dsDefault.Db.GetDateTime(eaMobileCheckOutSelect5, 3)
			roweaMobileCheckOut("ContactID")  = dsDefault.Db.GetInt64(eaMobileCheckOutSelect5, 4)
		End If
    End Sub
    ''' <summary>
    ''' Closes the scan reader; LoadDataEamobilecheckout calls it once the loop ends.
    ''' </summary>
    Private Sub ScanEndEamobilecheckout()
		eaMobileCheckOutSelect5.Close()
    End Sub
	''' <summary>
	''' Raises Updating with the current row and mode; each write method calls it after its
	''' concurrency check.
	''' </summary>
	Private Sub AfterConfirmEamobilecheckout()
		OneaMobileCheckOutUpdating(New eaMobileCheckOutEventArgs(roweaMobileCheckOut, Gx_mode))		
	End Sub
    ''' <summary>
    ''' Creates a detached row for the next scanned record to fill.
    ''' </summary>
    Private Sub CreateNewRowEamobilecheckout()
    		roweaMobileCheckOut = eaMobileCheckOutSet.eaMobileCheckOut.NeweaMobileCheckOutRow()
    End Sub
    ''' <summary>
    ''' Loads the whole table, or a page of it, into the set with load mode on, then restores
    ''' EnforceConstraints to its value from before the load.
    ''' </summary>
    Private Sub LoadChildEamobilecheckout(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowEamobilecheckout()
    	Dim useenforceconstraints AS Boolean = eaMobileCheckOutSet.EnforceConstraints
    	eaMobileCheckOutSet.eaMobileCheckOut.BeginLoadData()
        ScanStartEamobilecheckout(startRow, maxRows)
		eaMobileCheckOutSet.eaMobileCheckOut.EndLoadData()
    	eaMobileCheckOutSet.EnforceConstraints = useenforceconstraints
    End Sub
    ''' <summary>
    ''' Example: with three matching rows and maxRows -1, each row is added and a fresh row created
    ''' before the next read. After the third ScanNext finds nothing, RcdFound63 is 0 and the loop
    ''' stops; the flag is then set back to 1 because rows were loaded. With maxRows 2 the loop
    ''' stops at rowCount 2. A negative maxRows never equals rowCount, so it reads to the end.
    ''' </summary>
    Private Sub LoadDataEamobilecheckout(ByVal maxRows As Integer)
        Dim rowCount As Integer = 0
        If (RcdFound63 <> 0) Then
         ScanLoadEamobilecheckout()
         While RcdFound63 <> 0 AndAlso Not rowcount = maxRows
             rowCount += 1
	    	  LoadRowEamobilecheckout()
	    	  CreateNewRowEamobilecheckout()
	    	  ScanNextEamobilecheckout()   
	     End While
        End If
        If (rowCount > 0 ) Then
        	RcdFound63 = 1
        End If
		ScanEndEamobilecheckout()
		' After the loop the shared field holds an extra detached row, so it is pointed back at
		' the last row in the table.
		If eaMobileCheckOutSet.eaMobileCheckOut.Count > 0 Then
	    	roweaMobileCheckOut = eaMobileCheckOutSet.eaMobileCheckOut(eaMobileCheckOutSet.eaMobileCheckOut.Count - 1)
		End If
    End Sub

    ''' <summary>
    ''' Loads the rows matching the current row's ID with load mode on, then makes the last row in
    ''' the table current.
    ''' </summary>
    Private Sub LoadByMobileCheckOutID(ByVal startRow As Integer, ByVal maxRows As Integer)	
    	Dim useenforceconstraints AS Boolean = eaMobileCheckOutSet.EnforceConstraints
    	eaMobileCheckOutSet.eaMobileCheckOut.BeginLoadData()	
    	ScanByMobileCheckOutID(startRow, maxRows)
		eaMobileCheckOutSet.eaMobileCheckOut.EndLoadData()
    	eaMobileCheckOutSet.EnforceConstraints = useenforceconstraints	
    	If eaMobileCheckOutSet.eaMobileCheckOut.Count > 0 Then
	    	roweaMobileCheckOut = eaMobileCheckOutSet.eaMobileCheckOut(eaMobileCheckOutSet.eaMobileCheckOut.Count - 1)
		End If
    End Sub
    ''' <summary>
    ''' Same flow as LoadByMobileCheckOutID, filtered on the current row's ContactID.
    ''' </summary>
    Private Sub LoadByContactID(ByVal startRow As Integer, ByVal maxRows As Integer)	
    	Dim useenforceconstraints AS Boolean = eaMobileCheckOutSet.EnforceConstraints
    	eaMobileCheckOutSet.eaMobileCheckOut.BeginLoadData()	
    	ScanByContactID(startRow, maxRows)
		eaMobileCheckOutSet.eaMobileCheckOut.EndLoadData()
    	eaMobileCheckOutSet.EnforceConstraints = useenforceconstraints	
    	If eaMobileCheckOutSet.eaMobileCheckOut.Count > 0 Then
	    	roweaMobileCheckOut = eaMobileCheckOutSet.eaMobileCheckOut(eaMobileCheckOutSet.eaMobileCheckOut.Count - 1)
		End If
    End Sub
    Private Sub AddRowEamobilecheckout()
        eaMobileCheckOutSet.eaMobileCheckOut.AddeaMobileCheckOutRow(roweaMobileCheckOut)
    End Sub
    Private Sub OneaMobileCheckOutUpdated(ByVal e As eaMobileCheckOutEventArgs)
        RaiseEvent eaMobileCheckOutUpdated(Me, e)
    End Sub
    Private Sub OneaMobileCheckOutUpdating(ByVal e As eaMobileCheckOutEventArgs)
        RaiseEvent eaMobileCheckOutUpdating(Me, e)
    End Sub
#End Region

#Region " Helper Methods "
	
	''' <summary>
	''' Disposes the DataStore created in InitializeMembers; callers run it in Finally so a failing
	''' read still releases it.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub
	
    ''' <summary>
    ''' Resets the working fields before each operation and loads the message resources. The Tables
    ''' resources supply table names for the messages.
    ''' </summary>
    Private Sub Initialize()
    	resourceManager = Deklarit.Utils.ResourceManager.Instance
    	resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
    	RcdFound63 = 0
    	scmdbuf = ""
    	recordCount = 0
    	_Gxremove = false	
    	' Fresh objects never equal a database value, so a check that ran before
    	' ReadRowEamobilecheckout had filled these would fail.
    	m__MobileCheckOutAssetNoOriginal = New Object()
    	m__MobileCheckOutDueDateOriginal = New Object()
    	m__MobileCheckOutScannedDateOriginal = New Object()
    	m__ContactIDOriginal = New Object()	
    	IsModified = 0
    	m_WhereString = ""
		' When the caller has set no transaction, the one stored in the thread's named data slot,
		' if any, is used.
		If transaction Is Nothing Then	
        	Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If    
	End Sub
	
#End Region

#Region " Exceptions "
    ''' <summary>
    ''' Thrown by the key-based Fill when no row has the requested MobileCheckOutID.
    ''' </summary>
    <Serializable()> _
    Public Class eaMobileCheckOutNotFoundException
        Inherits Deklarit.DataNotFoundException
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
    ''' Thrown when a written row's ContactID has no matching row in xContacts.
    ''' </summary>
    <Serializable()> Public Class xContactsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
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
    ''' Thrown by CheckIntegrityErrorsEamobilecheckout when the contact lookup finds the contact.
    ''' </summary>
    <Serializable()> Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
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
    ''' Thrown when the concurrency check finds the row locked.
    ''' </summary>
    <Serializable()> _
    Public Class eaMobileCheckOutDataLockedException
        Inherits Deklarit.DataLockedException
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
    ''' Thrown when the stored row is missing or differs from the values originally read.
    ''' </summary>
    <Serializable()> _
    Public Class eaMobileCheckOutDataChangedException
        Inherits Deklarit.DataChangedException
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

#End Region

End Class
