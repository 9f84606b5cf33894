' Loads rows of the eaMobileAudit SQL Server table into a typed eaMobileAuditDataSet and saves its
' changes back, behind IDataAdapter. Each public call starts with InitializeMembers, which builds
' a new DataStore, then gets a connection bound to the current or thread-slot transaction and ends
' by disposing the store in Cleanup. Reads run in order: a scan start opens the shared reader,
' ScanLoad copies each record into the shared current row, the LoadData loop adds rows, and
' ScanEnd closes the reader; TOP or ROW_NUMBER clauses give paging. Update walks the changed rows
' in one transaction, rechecks each non-insert row's original values under an update lock and runs
' INSERT, UPDATE or DELETE. It raises Updating before each statement and Updated after it. State
' for a call lives in instance fields shared by all these methods.
Option Strict On
Option Explicit On
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Utils

''' <summary>
''' A data adapter class for database operations on eaMobileAudit table.
''' This GENERATED class must not be modified, any customizations must be dones
''' in a different class which overrides this one
''' The overrides should be done at well-defined points in this class
''' to make them less prone to changes in future generations
''' </summary>
Public Class eaMobileAuditDataAdapter
  Implements System.Data.IDataAdapter, IeaMobileAuditDataAdapter
  
  #Region "Constructor"
  ''' <summary>
  ''' The constructor does no setup; the store, resource managers and working state are created by
  ''' InitializeMembers at the start of each public call, so resourceManager is Nothing until one of
  ''' them runs.
  ''' </summary>
  Public Sub New()
  End Sub

  ''' <summary>
  ''' Runs first in every loading or saving entry point: it replaces the working dataset, resets
  ''' per-call state through Initialize (which also fills Transaction from the thread slot when
  ''' unset), then builds a new SQL Server DataStore over the SqlClient provider and the configured
  ''' connection string.
  ''' </summary>
  Private Sub InitializeMembers()
    eaMobileAuditSet = new eaMobileAuditDataSet()
    Initialize()
    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler() _
      , "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
  End Sub
  #End Region

  #Region "Fields"
  ''' <summary>
  ''' Working typed dataset; the Fill methods and Update point it at the caller's dataset so rows
  ''' are read into and saved from that instance.
  ''' </summary>
  Private eaMobileAuditSet As eaMobileAuditDataSet
  ''' <summary>
  ''' Transaction handed to GetReadWriteConnection by every call; when it is Nothing at call time,
  ''' Initialize fills it from the thread's named data slot.
  ''' </summary>
  Private daCurrentTransaction As System.Data.IDbTransaction
  ''' <summary>
  ''' Current row shared by all load and save steps: scans write fetched values into it,
  ''' AddRowEamobileaudit puts it in the table, and the save methods read its columns as SQL
  ''' parameters.
  ''' </summary>
  Private roweaMobileAudit As eaMobileAuditDataSet.eaMobileAuditRow
  ''' <summary>
  ''' Parameter array built once by GetFillParameters; while it exists, Fill(dataSet) loads by the
  ''' value of its first element instead of loading every row.
  ''' </summary>
  Private fillDataParameters As System.Data.Common.DbParameter()

  #Region "SELECT String Private members"
  ''' <summary>
  ''' Column list shared by all scan queries; ScanLoadEamobileaudit reads results by ordinal, so
  ''' this order (ID, asset no, type ID, site code, location code) must match ordinals 0 to 4.
  ''' </summary>
  Private ReadOnly m_SelectString62 As String = _
    "TM1.[MobileAuditID], TM1.[MobileAuditAssetNo], TM1.[MobileAuditTypeID], " & _
    "TM1.[MobileAuditSiteCode], TM1.[MobileAuditLocationCode]"
  #End Region

  ''' <summary>
  ''' Set to 1 when a scan or key lookup found a record and 0 otherwise; FillByMobileAuditID turns
  ''' it into its Boolean result.
  ''' </summary>
  Private RcdFound62 As Short
  Private IsModified As Short
  Private recordCount As Integer
  Private scmdbuf As String
  Private m_WhereString As String
  Private _Gxremove As Boolean
  Private dsDefault As DataStore
  Private resourceManager As System.Resources.ResourceManager
  Private resourceManagerTables As System.Resources.ResourceManager
  Private connDefault As ReadWriteConnection
  ''' <summary>
  ''' Select1 serves only the COUNT query; Select4 and its reader are the one scan cursor, opened by
  ''' ScanStart or ScanBy, advanced by ScanNext and closed by ScanEnd, in that order.
  ''' </summary>
  Private cmeaMobileAuditSelect1 As ReadWriteCommand
  Private eaMobileAuditSelect1 As IDataReader
  Private cmeaMobileAuditSelect4 As ReadWriteCommand
  Private eaMobileAuditSelect4 As IDataReader
  ''' <summary>
  ''' Statement kind of the row being processed; it decides whether the concurrency check runs and
  ''' is passed to the Updating event, while sMode62 holds it during temporary changes.
  ''' </summary>
  Private Gx_mode As StatementType
  Private sMode62 As StatementType
  ''' <summary>
  ''' Original column values of the row being saved, captured by ReadRowEamobileaudit and compared
  ''' with the stored row in the concurrency check.
  ''' </summary>
  Private m__MobileAuditAssetNoOriginal As Object
  Private m__MobileAuditTypeIDOriginal As Object
  Private m__MobileAuditSiteCodeOriginal As Object
  Private m__MobileAuditLocationCodeOriginal As Object
  #End Region

  #Region "Transaction property"
  ''' <summary>
  ''' Set this before calling Fill or Update to run their SQL on an existing transaction; it is
  ''' never cleared, so a transaction picked up from the thread slot stays attached to this
  ''' instance.
  ''' </summary>
  Public Property Transaction() As System.Data.IDbTransaction
    Get
      Return daCurrentTransaction
    End Get

    Set(ByVal Value As System.Data.IDbTransaction)
      daCurrentTransaction = Value
    End Set
  End Property
  #End Region

  #Region "System.Data.IDataAdapter implementation"
  ''' <summary>
  ''' Fixed policies: the getters always return Passthrough and Ignore and the setters keep nothing,
  ''' so callers cannot change mapping or schema behaviour.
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
  ''' A new empty mapping collection is returned on each read, so mappings added to it are not kept.
  ''' </summary>
  Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
    Get
      Return new System.Data.Common.DataTableMappingCollection()
    End Get
  End Property
  
    
  ''' <summary>
  ''' Reads no schema from the database; it copies the tables already in dataSet into a new array,
  ''' which is empty when dataSet has no tables.
  ''' </summary>
  Public Overridable Function FillSchema(dataSet As System.Data.DataSet, schemaType As System.Data.SchemaType) As System.Data.DataTable() _
    Implements System.Data.IDataAdapter.FillSchema

    Dim arr(dataSet.Tables.Count - 1) As System.Data.DataTable
    dataSet.Tables.CopyTo(arr, 0)
    Return arr
  End Function

  Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileAuditDataSet _
                        , ByVal dataRecord As IDataRecord) As Integer
    ' Only the MobileAuditID field of the record is used, and its value must convert to Long or
    ' CType throws.
    Return Fill(dataSet, CType(dataRecord("MobileAuditID"), Long))
  End Function

  Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileAuditDataSet _
                        , ByVal dataRecord As DataRow) As Integer
    Return Fill(dataSet, CType(dataRecord("MobileAuditID"), Long))
  End Function

  ''' <summary>
  ''' Throws eaMobileAuditNotFoundException when no row has the key, with the "inex" resource text
  ''' formatted with the table name from the Tables resource; returns 0, not a row count.
  ''' </summary>
  Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileAuditDataSet _
                        , ByVal mobileAuditID As Long) As Integer _
    Implements IeaMobileAuditDataAdapter.Fill
    If FillByMobileAuditID(dataSet, mobileAuditID) = false Then
      Throw New eaMobileAuditNotFoundException(string.Format(System.Globalization.CultureInfo.InvariantCulture _
          , resourceManager.GetString("inex"), resourceManagerTables.GetString("eaMobileAudit")))
    End If

    Return 0
  End Function

  Public Overridable Overloads Function Fill(ByVal dataSet As eaMobileAuditDataSet) As Integer _
    Implements IeaMobileAuditDataAdapter.Fill
      ' if there are default parameters available, use them. Otherwise, do a global select
      If Not fillDataParameters Is Nothing Then
        ' This branch is reached after GetFillParameters and setting the first parameter's Value;
        ' that value's text must parse as a Long, and a key that is not found then throws through
        ' Fill(dataSet, id).
        Fill(dataSet, Long.Parse(fillDataParameters(0).Value.ToString()))
      Else
        Try
          InitializeMembers()

          connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
          eaMobileAuditSet = dataSet
          ' startRow 0 and maxRows -1 select every row with no TOP or paging clause.
          LoadChildEamobileaudit(0, -1)

          ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not treat them
          ' as added rows to insert.
          dataSet.AcceptChanges()
        Finally
          Cleanup()
        End Try
      End If

      Return 0
  End Function

  ''' <summary>
  ''' Key lookup that does not throw: returns True when a row with the key was added to dataSet and
  ''' False otherwise.
  ''' </summary>
  Public Overridable Overloads Function FillByMobileAuditID(ByVal dataSet As eaMobileAuditDataSet _
                        , ByVal mobileAuditID As Int64) As Boolean _
    Implements IeaMobileAuditDataAdapter.FillByMobileAuditID
    InitializeMembers()
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    eaMobileAuditSet = dataSet

      ' This detached row only carries the key: ScanByMobileAuditID reads its MobileAuditID as the
      ' query parameter, and ScanLoadEamobileaudit then overwrites it with the fetched values
      ' before it is added.
      roweaMobileAudit = eaMobileAuditSet.eaMobileAudit.NeweaMobileAuditRow()
      roweaMobileAudit.MobileAuditID = mobileAuditID

    Try
      LoadByMobileAuditID(0, -1)
      dataSet.AcceptChanges()
    Finally
      Cleanup()
    End Try

    ' LoadDataEamobileaudit leaves RcdFound62 at 1 whenever it added a row, so this tells whether
    ' the key exists.
    If RcdFound62 = 0 Then
      Return false
    Else
      Return true
    End If
  End Function

  Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer _
    Implements System.Data.IDataAdapter.Fill, IeaMobileAuditDataAdapter.Fill

    ' A typed dataset is filled in place; any other DataSet receives the tables and rows of a
    ' freshly filled typed set through Merge.
    eaMobileAuditSet = TryCast(dataSet, eaMobileAuditDataSet)

    If Not eaMobileAuditSet Is Nothing Then
      Return Fill(eaMobileAuditSet)
    Else
      eaMobileAuditSet = New eaMobileAuditDataSet()
      Fill(eaMobileAuditSet)
      dataSet.Merge(eaMobileAuditSet)
      Return 0
    End If

  End Function

  ''' <summary>
  ''' startRow is zero-based and maxRows is the page size: startRow 20 with maxRows 10 loads rows
  ''' numbered 21 to 30 by MobileAuditID, while a negative maxRows loads every row whatever startRow
  ''' is.
  ''' </summary>
  Public Overridable Overloads Function FillPage(ByVal dataSet As eaMobileAuditDataSet _
                      , ByVal startRow As Integer, ByVal maxRows As Integer) As Integer _
    Implements IeaMobileAuditDataAdapter.FillPage
    InitializeMembers()
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    eaMobileAuditSet = dataSet
    Try
      LoadChildEamobileaudit(startRow, maxRows)
      dataSet.AcceptChanges()
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  Public Overridable Overloads Function GetRecordCount() As Integer _
    Implements IeaMobileAuditDataAdapter.GetRecordCount
    Try
      InitializeMembers()
      ' The count runs inside Try so Cleanup disposes the store even when the query fails.
      Return GetInternalRecordCount()
    Finally
      Cleanup()
    End Try
  End Function
  
  Private Function GetInternalRecordCount() As Integer

    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    ' NOLOCK reads without shared locks, so the count can include uncommitted rows of other
    ' transactions.
    cmeaMobileAuditSelect1 = connDefault.GetCommand( _
      "SELECT COUNT(*) FROM [eaMobileAudit] WITH (NOLOCK) ", _
      False _
    )
    eaMobileAuditSelect1 = cmeaMobileAuditSelect1.FetchData()
    ' A NULL in the first column yields 0.
    If (eaMobileAuditSelect1.IsDBNull(0)) Then
      recordCount = 0
    Else
      recordCount = eaMobileAuditSelect1.GetInt32(0)
    End If
    eaMobileAuditSelect1.Close()
    Return recordCount
  End Function

  Public Overridable Overloads Function GetFillParameters() As System.Data.IDataParameter() _
    Implements System.Data.IDataAdapter.GetFillParameters
    
    ' if parametrized
    ' if there are no default fill parameters available, create a parameter list representing 
    ' the parameters used in the Load (for outvar, inparm, fillmembers and in parametrized where conditions only)
    If fillDataParameters Is Nothing Then
      Dim param As System.Data.Common.DbParameter

      ' One Int64 parameter named MobileAuditID from the SqlClient factory, cached in the field;
      ' setting its Value makes Fill(dataSet) load a single record.
      param = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
          param.ParameterName = "MobileAuditID"
          param.DbType = System.Data.DbType.Int64
          fillDataParameters = New System.Data.Common.DbParameter() {param}

    End If
    ' end if parametrized

    Return fillDataParameters
  End Function

  ''' <summary>
  ''' Saves every changed row of the typed table in one transaction and returns 0; a DataSet of
  ''' another type makes CType throw, and Nothing reaches the ArgumentException with the "nulldset"
  ''' resource text.
  ''' </summary>
  Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer _
    Implements System.Data.IDataAdapter.Update, IeaMobileAuditDataAdapter.Update
    Dim Row As eaMobileAuditDataSet.eaMobileAuditRow

    InitializeMembers()
    
    eaMobileAuditSet = CType(dataSet, eaMobileAuditDataSet)

    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    If Not eaMobileAuditSet Is Nothing Then
      Try
        connDefault.BeginTransaction()
        For Each Row In eaMobileAuditSet.eaMobileAudit 
          ' Each row is copied to the shared field because every save step works on
          ' roweaMobileAudit rather than on a parameter.
          roweaMobileAudit = Row
          If Deklarit.Data.Helpers.IsRowChanged(roweaMobileAudit) Then
            ' Must run before the branch: it sets Gx_mode, captures the original values and sets
            ' _Gxremove, which sends deleted rows to Delete and remaining changed rows to
            ' UpdateEamobileaudit.
            ReadRowEamobileaudit()

            If roweaMobileAudit.RowState = System.Data.DataRowState.Added Then
              InsertEamobileaudit()
            ElseIf _Gxremove Then
              Delete()
            Else
              UpdateEamobileaudit()
            End If
          End If
        Next
    
        ' AcceptChanges runs only after the transaction has committed, so on failure the dataset
        ' keeps its pending changes and can be saved again.
        connDefault.Commit()

        dataSet.AcceptChanges()
      Catch e As Exception
        ' A failure in any row rolls back the statements already run for earlier rows, so a call
        ' applies all rows or none.
        connDefault.Rollback()
        Throw e
      Finally
        Cleanup()
      End Try
    Else
      Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
    End If

    Return 0
  End Function

  #End Region

  #Region "Top level Collection Methods"
  Private Sub LoadRowEamobileaudit()
    AddRowEamobileaudit()
  End Sub

  Private Sub ReadRowEamobileaudit()

    Gx_mode = Deklarit.Utils.Mode.FromRowState(roweaMobileAudit.RowState)
    ' use original datarow values in Loads or Updates (for optimistic concurrency control)
    ' if the datarow has been deleted, get the original values
    ' otherwise, the default values are fine
    If roweaMobileAudit.RowState <> System.Data.DataRowState.Added Then
      ' Deleted and modified rows supply their Original version, since ADO.NET throws when current
      ' values of a deleted row are read.
      m__MobileAuditAssetNoOriginal = roweaMobileAudit.Item("MobileAuditAssetNo", System.Data.DataRowVersion.Original)
      m__MobileAuditTypeIDOriginal = roweaMobileAudit.Item("MobileAuditTypeID", System.Data.DataRowVersion.Original)
      m__MobileAuditSiteCodeOriginal = roweaMobileAudit.Item("MobileAuditSiteCode", System.Data.DataRowVersion.Original)
      m__MobileAuditLocationCodeOriginal = roweaMobileAudit.Item("MobileAuditLocationCode", System.Data.DataRowVersion.Original)
    Else
      ' Added rows have no Original version in ADO.NET, so current values are captured; the check
      ' compares them only when Gx_mode is not Insert.
      m__MobileAuditAssetNoOriginal = roweaMobileAudit.Item("MobileAuditAssetNo")
      m__MobileAuditTypeIDOriginal = roweaMobileAudit.Item("MobileAuditTypeID")
      m__MobileAuditSiteCodeOriginal = roweaMobileAudit.Item("MobileAuditSiteCode")
      m__MobileAuditLocationCodeOriginal = roweaMobileAudit.Item("MobileAuditLocationCode")
    End If

    _Gxremove = (roweaMobileAudit.RowState = System.Data.DataRowState.Deleted)
    ' set original values to current ones before leaving if record has been deleted
    If _Gxremove Then
      ' A deleted DataRow can be read only through its Original version, so the current row is
      ' replaced with the row CloneOriginalDataRow builds, from which Delete then reads
      ' MobileAuditID.
      roweaMobileAudit = DirectCast(DataSetUtil.CloneOriginalDataRow(roweaMobileAudit), eaMobileAuditDataSet.eaMobileAuditRow)
    End If
  End Sub

  ''' <summary>
  ''' Looks up the current row's MobileAuditID and, when found, writes all five columns into
  ''' roweaMobileAudit and sets RcdFound62 to 1, otherwise 0; the reader is closed either way.
  ''' </summary>
  Private Sub GetByPrimaryKey()
    Dim reader As IDataReader
    Dim cmGetByPrimaryKey As ReadWriteCommand = connDefault.GetCommand( _
              "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode] FROM [eaMobileAudit] WITH (NOLOCK) WHERE [MobileAuditID] = @MobileAuditID ", _
              False _
          )

          ' Parameters are added only while the command has none, so a command that comes back
          ' with them in place is not given a second set.
          If cmGetByPrimaryKey.IDbCommand.Parameters.Count = 0 Then
              cmGetByPrimaryKey.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@MobileAuditID", System.Data.DbType.Int64))
          End If
          cmGetByPrimaryKey.SetParameter(0, roweaMobileAudit("MobileAuditID"))
    reader = cmGetByPrimaryKey.FetchData()
    If cmGetByPrimaryKey.HasMoreRows Then
      RcdFound62 = 1
      roweaMobileAudit("MobileAuditID") = dsDefault.Db.GetInt64(reader, 0)
      roweaMobileAudit("MobileAuditAssetNo") = dsDefault.Db.GetString(reader, 1)
      roweaMobileAudit("MobileAuditTypeID") = dsDefault.Db.GetInt32(reader, 2)
      roweaMobileAudit("MobileAuditSiteCode") = dsDefault.Db.GetString(reader, 3)
      roweaMobileAudit("MobileAuditLocationCode") = dsDefault.Db.GetString(reader, 4)
      sMode62 = Gx_mode
      Gx_mode = System.Data.StatementType.Select

      Gx_mode = sMode62
    Else
      RcdFound62 = 0
    End If
    reader.Close()
  End Sub
  
  ''' <summary>
  ''' Runs only when Gx_mode is not Insert: it rereads the row WITH (UPDLOCK) inside the save
  ''' transaction, which keeps other writers off the row until commit, and compares it with the
  ''' captured originals.
  ''' </summary>
  Private Sub CheckOptimisticConcurrencyEamobileaudit()
    Dim reader As IDataReader
    
    If Gx_mode <> System.Data.StatementType.Insert Then
      Dim cmCheckOptimisticConcurrency62 As ReadWriteCommand = connDefault.GetCommand( _
        "SELECT [MobileAuditID], [MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode] FROM [eaMobileAudit] WITH (UPDLOCK) " & _
          "WHERE [MobileAuditID] = @MobileAuditID ", _
          False _
      )
      If cmCheckOptimisticConcurrency62.IDbCommand.Parameters.Count = 0 Then
        cmCheckOptimisticConcurrency62.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
          "@MobileAuditID", System.Data.DbType.Int64))
      End If
      cmCheckOptimisticConcurrency62.SetParameter(0, roweaMobileAudit("MobileAuditID"))
      reader = cmCheckOptimisticConcurrency62.FetchData()
      ' A lock reported by the command becomes eaMobileAuditDataLockedException, with the "lock"
      ' resource text, before any value is compared.
      If cmCheckOptimisticConcurrency62.Locked Then
        reader.Close()
        Throw New eaMobileAuditDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture _
          , resourceManager.GetString("lock"), resourceManagerTables.GetString("eaMobileAudit")))
      End If
      
      ' A missing row or any differing column counts as a concurrent change: if the row was loaded
      ' with asset number "A1" and another user saved "A2", GetString returns "A2", the test fails
      ' and the exception aborts the whole Update.
      If (Not cmCheckOptimisticConcurrency62.HasMoreRows) OrElse _
        Not StringUtil.ObjectStringEquals((m__MobileAuditAssetNoOriginal), dsDefault.Db.GetString(reader, 1)) OrElse _
        Not ( m__MobileAuditTypeIDOriginal.Equals(dsDefault.Db.GetInt32(reader, 2))) OrElse _
        Not StringUtil.ObjectStringEquals((m__MobileAuditSiteCodeOriginal), dsDefault.Db.GetString(reader, 3)) OrElse _
        Not StringUtil.ObjectStringEquals((m__MobileAuditLocationCodeOriginal), dsDefault.Db.GetString(reader, 4)) _
      Then
        reader.Close()
        Throw New eaMobileAuditDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture _
          , resourceManager.GetString("waschg"), resourceManagerTables.GetString("eaMobileAudit")))
      End If
      
      reader.Close()
    End If
  End Sub

  ''' <summary>
  ''' Order: concurrency check, Updating event, INSERT, identity read-back, Updated event;
  ''' MobileAuditID is not sent because the database assigns it.
  ''' </summary>
  Private Sub InsertEamobileaudit()
    Dim reader As IDataReader

    CheckOptimisticConcurrencyEamobileaudit()
    AfterConfirmEamobileaudit()

    Dim cmInsert As ReadWriteCommand = connDefault.GetCommand( _
          "INSERT INTO [eaMobileAudit] ([MobileAuditAssetNo], [MobileAuditTypeID], [MobileAuditSiteCode], [MobileAuditLocationCode])" & _
          " VALUES (@MobileAuditAssetNo, @MobileAuditTypeID, @MobileAuditSiteCode, @MobileAuditLocationCode); SELECT SCOPE_IDENTITY()", _
          False _
      )

          If cmInsert.IDbCommand.Parameters.Count = 0 Then
              cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@MobileAuditAssetNo", System.Data.DbType.String, 50))
              cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@MobileAuditTypeID", System.Data.DbType.Int32))
              cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@MobileAuditSiteCode", System.Data.DbType.String, 50))
              cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@MobileAuditLocationCode", System.Data.DbType.String, 50))
          End If

    ' DuplicateKey is added to the command's error mask; of the save statements only the insert
    ' sets it.
    cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
    cmInsert.SetParameter(0, roweaMobileAudit("MobileAuditAssetNo"))
    cmInsert.SetParameter(1, roweaMobileAudit("MobileAuditTypeID"))
    cmInsert.SetParameter(2, roweaMobileAudit("MobileAuditSiteCode"))
    cmInsert.SetParameter(3, roweaMobileAudit("MobileAuditLocationCode"))

    ' SCOPE_IDENTITY returns the identity created by this INSERT as a decimal, hence GetDecimal
    ' and the Int64 conversion; writing it into the row lets the dataset hold the database key
    ' after AcceptChanges.
    reader = cmInsert.FetchData()
    ' first get the identity value
    roweaMobileAudit.MobileAuditID = Convert.ToInt64(reader.GetDecimal(0))
    reader.Close()

    ' Here the row already holds its new MobileAuditID, unlike during the Updating event.
    OneaMobileAuditUpdated(New eaMobileAuditEventArgs(roweaMobileAudit, System.Data.StatementType.Insert))
    ' automatic calls
    EndLevelEamobileaudit()
  End Sub

  ''' <summary>
  ''' SetParameter indexes follow the order the parameters were added, so the key is index 4 to
  ''' match the WHERE clause, and a new column must take the same position in both lists.
  ''' </summary>
  Private Sub UpdateEamobileaudit()
    CheckOptimisticConcurrencyEamobileaudit()
    AfterConfirmEamobileaudit()
    
    Dim cmUpdate As ReadWriteCommand = connDefault.GetCommand( _
          "UPDATE [eaMobileAudit] SET [MobileAuditAssetNo]=@MobileAuditAssetNo, [MobileAuditTypeID]=@MobileAuditTypeID, [MobileAuditSiteCode]=@MobileAuditSiteCode, [MobileAuditLocationCode]=@MobileAuditLocationCode " & _
          " WHERE [MobileAuditID] = @MobileAuditID", _
          False _
      )
          
          If cmUpdate.IDbCommand.Parameters.Count = 0 Then
              cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@MobileAuditAssetNo", System.Data.DbType.String, 50))
              cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@MobileAuditTypeID", System.Data.DbType.Int32))
              cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@MobileAuditSiteCode", System.Data.DbType.String, 50))
              cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@MobileAuditLocationCode", System.Data.DbType.String, 50))
              cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@MobileAuditID", System.Data.DbType.Int64))
          End If
    cmUpdate.SetParameter(0, roweaMobileAudit("MobileAuditAssetNo"))
    cmUpdate.SetParameter(1, roweaMobileAudit("MobileAuditTypeID"))
    cmUpdate.SetParameter(2, roweaMobileAudit("MobileAuditSiteCode"))
    cmUpdate.SetParameter(3, roweaMobileAudit("MobileAuditLocationCode"))
    cmUpdate.SetParameter(4, roweaMobileAudit("MobileAuditID"))
    cmUpdate.ExecuteStmt()
    OneaMobileAuditUpdated(New eaMobileAuditEventArgs(roweaMobileAudit, System.Data.StatementType.Update))
    EndLevelEamobileaudit()

  End Sub

  Private Sub Delete()
    ' Set before the check so the check runs and the Updating event reports a delete.
    Gx_mode = System.Data.StatementType.Delete
    CheckOptimisticConcurrencyEamobileaudit()
    AfterConfirmEamobileaudit()
    Dim cmDelete As ReadWriteCommand = connDefault.GetCommand( _
          "DELETE FROM [eaMobileAudit] " & _
          " WHERE [MobileAuditID] = @MobileAuditID", _
          False _
      )

          If cmDelete.IDbCommand.Parameters.Count = 0 Then
              cmDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@MobileAuditID", System.Data.DbType.Int64))
          End If
    cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.ForeignKey
    cmDelete.SetParameter(0, roweaMobileAudit("MobileAuditID"))


    cmDelete.ExecuteStmt()
    OneaMobileAuditUpdated(New eaMobileAuditEventArgs(roweaMobileAudit, System.Data.StatementType.Delete))
    ' The caller's deleted rows leave their table through the AcceptChanges that Update runs after
    ' commit.
    roweaMobileAudit.Delete()
    sMode62 = Gx_mode
    Gx_mode = System.Data.StatementType.Delete
    EndLevelEamobileaudit()
    Gx_mode = sMode62
  
  End Sub
  
  #End Region

  #Region "Level methods"

  ''' <summary>
  ''' Only resets IsModified after each saved row.
  ''' </summary>
  Private Sub EndLevelEamobileaudit()
    IsModified = 0
  End Sub

  #End Region

  #Region "Main table Methods"
  
  Private Sub ScanByMobileAuditID(ByVal startRow As Integer, ByVal maxRows As Integer)
    ' The SQL text is assembled from the column list and integers only; the key value goes through
    ' the @MobileAuditID parameter.
    m_WhereString = " WHERE TM1.[MobileAuditID] = @MobileAuditID"

    If maxRows >= 0 Then
      If startRow = 0 Then
        scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString62 + "  FROM [eaMobileAudit] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileAuditID]"
      Else
        scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString62 +  _
          ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileAuditID] ) AS DK_PAGENUM  " + _
          " FROM [eaMobileAudit] TM1 WITH (NOLOCK) " + m_WhereString + _
          " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + _
          " AND " + (startRow + maxRows).ToString()
      End If
    Else
      scmdbuf = "SELECT " + m_SelectString62 + " FROM [eaMobileAudit] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileAuditID] "
    End If
    
    cmeaMobileAuditSelect4 = connDefault.GetCommand(scmdbuf, False)
    If cmeaMobileAuditSelect4.IDbCommand.Parameters.Count = 0 Then
        cmeaMobileAuditSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
          "@MobileAuditID", System.Data.DbType.Int64))
    End If
    cmeaMobileAuditSelect4.SetParameter(0, roweaMobileAudit("MobileAuditID"))
    eaMobileAuditSelect4 = cmeaMobileAuditSelect4.FetchData()
    RcdFound62 = 0
    ScanLoadEamobileaudit()
    LoadDataEamobileaudit(maxRows)
  End Sub
  

  Private Sub ScanStartEamobileaudit(ByVal startRow As Integer, ByVal maxRows As Integer)

    m_WhereString = ""

    ' maxRows picks the query: 0 or more with startRow 0 gives SELECT TOP maxRows, a nonzero
    ' startRow keeps ROW_NUMBER values startRow+1 to startRow+maxRows, and a negative maxRows
    ' selects every row ordered by MobileAuditID.
    If maxRows >= 0 Then
      If startRow = 0 Then
        scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString62 + "  FROM [eaMobileAudit] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileAuditID]"
      Else
        scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString62 +  _
          ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MobileAuditID] ) AS DK_PAGENUM  " + _
          " FROM [eaMobileAudit] TM1 WITH (NOLOCK) " + m_WhereString + _
          " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + _
          " AND " + (startRow + maxRows).ToString()
      End If
    Else
      scmdbuf = "SELECT " + m_SelectString62 + " FROM [eaMobileAudit] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MobileAuditID] "
    End If
    
    cmeaMobileAuditSelect4 = connDefault.GetCommand(scmdbuf, False)
    eaMobileAuditSelect4 = cmeaMobileAuditSelect4.FetchData()
    RcdFound62 = 0
    ScanLoadEamobileaudit()
    LoadDataEamobileaudit(maxRows)
  End Sub

  Private Sub ScanNextEamobileaudit()
    ' The result of Read is stored in HasMoreRows, which ScanLoadEamobileaudit tests to decide
    ' whether a record is present.
    cmeaMobileAuditSelect4.HasMoreRows = eaMobileAuditSelect4.Read()
    RcdFound62 = 0
    ScanLoadEamobileaudit()
  End Sub

  ''' <summary>
  ''' Copies the reader's current record into roweaMobileAudit by ordinal and sets RcdFound62 to 1;
  ''' with no record left it changes nothing, so callers reset RcdFound62 to 0 first.
  ''' </summary>
  Private Sub ScanLoadEamobileaudit()
    Gx_mode = System.Data.StatementType.Select

    If cmeaMobileAuditSelect4.HasMoreRows Then
      RcdFound62 = 1
      roweaMobileAudit("MobileAuditID") = dsDefault.Db.GetInt64(eaMobileAuditSelect4, 0)
      roweaMobileAudit("MobileAuditAssetNo") = dsDefault.Db.GetString(eaMobileAuditSelect4, 1)
      roweaMobileAudit("MobileAuditTypeID") = dsDefault.Db.GetInt32(eaMobileAuditSelect4, 2)
      roweaMobileAudit("MobileAuditSiteCode") = dsDefault.Db.GetString(eaMobileAuditSelect4, 3)
      roweaMobileAudit("MobileAuditLocationCode") = dsDefault.Db.GetString(eaMobileAuditSelect4, 4)
    End If
  End Sub

  Private Sub ScanEndEamobileaudit()
    eaMobileAuditSelect4.Close()
  End Sub

  ''' <summary>
  ''' this procedure is always called in any insert, update or delete operations
  ''' </summary>
  Private Sub AfterConfirmEamobileaudit()
    ' Handlers run inside the save transaction before the statement, so an exception they throw
    ' rolls back the whole Update.
    OneaMobileAuditUpdating(New eaMobileAuditEventArgs(roweaMobileAudit, Gx_mode))
  End Sub


  ''' <summary>
  ''' Creates a detached row that joins the table only when AddRowEamobileaudit adds it.
  ''' </summary>
  Private Sub CreateNewRowEamobileaudit()
      roweaMobileAudit = eaMobileAuditSet.eaMobileAudit.NeweaMobileAuditRow()
  End Sub

  ''' <summary>
  ''' BeginLoadData suspends notifications, index maintenance and constraints until EndLoadData,
  ''' after which the saved EnforceConstraints value is restored.
  ''' </summary>
  Private Sub LoadChildEamobileaudit(ByVal startRow As Integer, ByVal maxRows As Integer)
    CreateNewRowEamobileaudit()
    Dim enforced As Boolean = eaMobileAuditSet.EnforceConstraints
    eaMobileAuditSet.eaMobileAudit.BeginLoadData()
    ScanStartEamobileaudit(startRow, maxRows)

    eaMobileAuditSet.eaMobileAudit.EndLoadData()
    eaMobileAuditSet.EnforceConstraints = enforced
  End Sub

  ''' <summary>
  ''' Adds one row per record until the reader is empty or rowCount equals maxRows; with maxRows -1
  ''' the count never matches, so all records are taken, while maxRows 10 stops after ten adds.
  ''' </summary>
  Private Sub LoadDataEamobileaudit(maxRows As Integer)
    Dim rowCount as Integer = 0
   If RcdFound62 <> 0 Then
    ScanLoadEamobileaudit()
    
    While (RcdFound62 <> 0 AndAlso rowCount <> maxRows)
        rowCount = rowCount + 1
        LoadRowEamobileaudit()
        ' A fresh row is made for the next record before advancing, so the one made after the last
        ' record is never added.
        CreateNewRowEamobileaudit()
        ScanNextEamobileaudit()
    End While
   
    End If

    ' The loop ends with RcdFound62 at 0 once the reader runs out, so it is set back to 1 when at
    ' least one row was added.
    If rowCount > 0 Then
      RcdFound62 = 1
    End If

    ScanEndEamobileaudit()
    ' The last table row becomes the current row; with an empty table roweaMobileAudit stays the
    ' unadded row.
    If eaMobileAuditSet.eaMobileAudit.Count > 0 Then
      roweaMobileAudit = eaMobileAuditSet.eaMobileAudit(eaMobileAuditSet.eaMobileAudit.Count - 1)
    End If
  End Sub

  ''' <summary>
  ''' Creates no row first: roweaMobileAudit must already hold the key that FillByMobileAuditID set.
  ''' </summary>
  Private Sub LoadByMobileAuditID(ByVal startRow As Integer, ByVal maxRows As Integer)
    Dim enforced As Boolean = eaMobileAuditSet.EnforceConstraints
    eaMobileAuditSet.eaMobileAudit.BeginLoadData()
    ScanByMobileAuditID(startRow, maxRows)

    eaMobileAuditSet.eaMobileAudit.EndLoadData()
    eaMobileAuditSet.EnforceConstraints = enforced
      
      ' return Last record as current record
      If eaMobileAuditSet.eaMobileAudit.Count > 0 Then
        roweaMobileAudit = eaMobileAuditSet.eaMobileAudit(eaMobileAuditSet.eaMobileAudit.Count - 1)
      End If
  End Sub

  Private Sub AddRowEamobileaudit()
    eaMobileAuditSet.eaMobileAudit.AddeaMobileAuditRow(roweaMobileAudit)
  End Sub

  ''' <summary>
  ''' Event data for both update events: the row being saved and the statement kind; for inserts the
  ''' row lacks its database key in Updating and holds the new identity in Updated.
  ''' </summary>
  Public Class eaMobileAuditEventArgs
    Inherits EventArgs
    Private m_statementType As System.Data.StatementType
    Private m_dataRow As eaMobileAuditDataSet.eaMobileAuditRow
    Public Sub New(ByVal row As eaMobileAuditDataSet.eaMobileAuditRow, ByVal statementType As System.Data.StatementType)
      m_dataRow = row
      m_statementType = statementType
    End Sub

    Public ReadOnly Property StatementType() As System.Data.StatementType
      Get
        Return m_statementType
      End Get
    End Property
    
    Public Property Row() As eaMobileAuditDataSet.eaMobileAuditRow
      Get
        Return m_dataRow
      End Get
      Set(ByVal Value As eaMobileAuditDataSet.eaMobileAuditRow)
        m_dataRow = value
      End Set
    End Property
    
  End Class

  #End Region

  #Region "Exception classes"

  ''' <summary>
  ''' Thrown by Fill(dataSet, id) when the key is not found; the protected constructor is the one
  ''' serialization uses to rebuild the exception.
  ''' </summary>
  <Serializable()> _
  Public Class eaMobileAuditNotFoundException
    Inherits Deklarit.DataNotFoundException
    Public Sub New()
      MyBase.New()
    End Sub
    Public Sub New(ByVal message As String)
      MyBase.new(message)
    End Sub
    Public Sub New(ByVal message As String, ByVal inner As Exception)
      MyBase.new(message, inner)
    End Sub
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
      MyBase.New(info,context)
    End Sub
  End Class
  
  ''' <summary>
  ''' Thrown by the concurrency check when the command reports the row as locked.
  ''' </summary>
  <Serializable()> _
  Public Class eaMobileAuditDataLockedException
    Inherits Deklarit.DataLockedException
    Public Sub New()
      MyBase.New()
    End Sub
    Public Sub New(ByVal message As String)
      MyBase.new(message)
    End Sub
    Public Sub New(ByVal message As String, ByVal inner As Exception)
      MyBase.new(message, inner)
    End Sub
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
      MyBase.New(info,context)
    End Sub
  End Class
  
  ''' <summary>
  ''' Thrown by the concurrency check when the row is gone or a column differs from its original
  ''' value.
  ''' </summary>
  <Serializable()> _
  Public Class eaMobileAuditDataChangedException
    Inherits Deklarit.DataChangedException
    Public Sub New()
      MyBase.New()
    End Sub
    Public Sub New(ByVal message As String)
      MyBase.new(message)
    End Sub
    Public Sub New(ByVal message As String, ByVal inner As Exception)
      MyBase.new(message, inner)
    End Sub
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
      MyBase.New(info,context)
    End Sub
  End Class
  
  #End Region

  #Region "Update Events"
  Public Event eaMobileAuditUpdated As eaMobileAuditUpdateEventHandler
  Private Sub OneaMobileAuditUpdated(e as eaMobileAuditEventArgs)
    ' eaMobileAuditUpdatedEvent is the field Visual Basic generates for the event, and it is
    ' Nothing while no handler is attached.
    If Not eaMobileAuditUpdatedEvent Is Nothing Then
      RaiseEvent eaMobileAuditUpdated(Me, e)
    End If
  End Sub

  Public Event eaMobileAuditUpdating As eaMobileAuditUpdateEventHandler
  Private Sub OneaMobileAuditUpdating(e as eaMobileAuditEventArgs)
    If Not eaMobileAuditUpdatingEvent Is Nothing Then
      RaiseEvent eaMobileAuditUpdating(Me, e)
    End If
  End Sub
  
  Public Delegate Sub eaMobileAuditUpdateEventHandler(sender As Object, e As eaMobileAuditEventArgs)
  #End Region

  ''' <summary>
  ''' Disposes the store that InitializeMembers created; Fill, FillPage, GetRecordCount and Update
  ''' end here, and the next call builds a new store.
  ''' </summary>
  Protected Sub Cleanup()
    dsDefault.Dispose()
  End Sub


  Private Sub Initialize()

    resourceManager = Deklarit.Utils.ResourceManager.Instance
    ' Table names from the "Tables" resource of this assembly, used only in exception messages.
    resourceManagerTables = new System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
    RcdFound62 = 0
    scmdbuf = ""
    recordCount = 0
    _Gxremove = false

          ' Placeholder objects; ReadRowEamobileaudit overwrites all four before the concurrency
          ' check reads them.
          m__MobileAuditAssetNoOriginal = New Object()
          m__MobileAuditTypeIDOriginal = New Object()
          m__MobileAuditSiteCodeOriginal = New Object()
          m__MobileAuditLocationCodeOriginal = New Object()

    IsModified = 0
    m_WhereString = ""
    ' A transaction stored in the thread's named slot is picked up only when none is set, and it
    ' is kept for later calls.
    If Transaction Is Nothing Then
      Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
    End If
  End Sub
End Class
