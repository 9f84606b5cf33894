' Loads and saves rows of the xAttachmentType database table to and from a typed
' xContactAttachmentTypeDataSet, acting as a data adapter. Each public operation creates a fresh
' data store and connection, works through the shared current-row field rowxAttachmentType, and
' disposes the store in Cleanup. Reads go through the Scan and Load helpers, which build plain or
' paged SELECT statements and copy each reader row into a new typed row. Writes go through Update,
' which walks the changed rows inside one database transaction and sends each to insert, update or
' delete. Every write is preceded by an optimistic-concurrency check and surrounded by Updating
' and Updated events.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Globalization
Imports System.Threading

''' <summary>
''' The instance fields hold per-operation state that Initialize resets and the private helpers
''' share, so two operations running on one instance at once would overwrite each other's state.
''' </summary>
Public Class xContactAttachmentTypeDataAdapter
    Implements IDataAdapter, IxContactAttachmentTypeDataAdapter
    ''' <summary>
    ''' Data set being filled or saved; each public operation sets it from the caller's argument.
    ''' </summary>
    Private xContactAttachmentTypeSet As xContactAttachmentTypeDataSet
    ''' <summary>
    ''' Transaction handed to GetReadWriteConnection; when it is Nothing, Initialize takes one from
    ''' the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Current row that the scan, load and write helpers read from and write into; during loads it
    ''' is a detached new row until AddRowXattachmenttype adds it to the table.
    ''' </summary>
    Private rowxAttachmentType As xContactAttachmentTypeDataSet.xAttachmentTypeRow
    Private fillDataParameters As DbParameter()
    ''' <summary>
    ''' Column list shared by every scan query, which puts the ID in reader column 0 and the
    ''' description in column 1.
    ''' </summary>
    Private ReadOnly m_SelectString26 As String
    ''' <summary>
    ''' Set to 1 when the last scan or lookup produced a row and to 0 otherwise;
    ''' FillByAttachmentTypeID turns it into its Boolean result.
    ''' </summary>
    Private RcdFound26 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' True when the row being saved is in Deleted state, which makes Update send it to Delete.
    ''' </summary>
    Private _Gxremove As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmxAttachmentTypeSelect1 As Deklarit.Data.ReadWriteCommand
    Private xAttachmentTypeSelect1 As System.Data.IDataReader
    Private cmxAttachmentTypeSelect4 As Deklarit.Data.ReadWriteCommand
    Private xAttachmentTypeSelect4 As System.Data.IDataReader
    ''' <summary>
    ''' Statement mode of the current row, derived from its row state and passed to the Updating
    ''' event; Delete sets it to Delete itself before the concurrency check.
    ''' </summary>
    Private Gx_mode As StatementType
    Private sMode26 As StatementType
    ''' <summary>
    ''' Description as it was first read (or the current value for added rows), compared with the
    ''' stored value to detect a concurrent change.
    ''' </summary>
    Private m__AttachmentTypeDescriptionOriginal As Object
    ''' <summary>
    ''' Only the column list is set here; everything else waits for InitializeMembers, which each
    ''' operation calls.
    ''' </summary>
    Public Sub New()
        m_SelectString26 = "TM1.[AttachmentTypeID], TM1.[AttachmentTypeDescription]"
    End Sub
    ''' <summary>
    ''' Creates a fresh data set, resets per-operation state and opens a new data store on the
    ''' configured connection string; Cleanup disposes that store again, so the public methods pair
    ''' this call with Cleanup.
    ''' </summary>
    Private Sub InitializeMembers()
        xContactAttachmentTypeSet = New xContactAttachmentTypeDataSet
        Initialize()

        ' The transaction slot name lets the store find a transaction kept in thread data, the
        ' same slot that Initialize reads.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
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
    ''' Always Passthrough; the setter discards assignments.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
            'Missing mapping action can't be set.
        End Set
    End Property
    ''' <summary>
    ''' Always Ignore; the setter discards assignments.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
            'Missing schema action can't be set.
        End Set
    End Property
    ''' <summary>
    ''' A new empty collection is returned on every call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection()
        End Get
    End Property
    ''' <summary>
    ''' No schema is read from the database: schemaType is ignored and the tables already in the
    ''' data set are returned as an array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function
    ''' <summary>
    ''' Reads AttachmentTypeID from the record, converts it with CLng and delegates to the key-based
    ''' Fill, so a missing or non-numeric key fails before any query runs.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As xContactAttachmentTypeDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CLng(dataRecord("AttachmentTypeID")))
    End Function
    ''' <summary>
    ''' Same as the IDataRecord overload, for a DataRow.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As xContactAttachmentTypeDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CLng(dataRecord("AttachmentTypeID")))
    End Function
    ''' <summary>
    ''' Throws xAttachmentTypeNotFoundException, with a message built from the resource strings,
    ''' when no row has the key; Return Nothing gives the Integer result 0.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As xContactAttachmentTypeDataSet, ByVal attachmentTypeID As Int64) As Integer Implements IxContactAttachmentTypeDataAdapter.Fill
        If Not FillByAttachmentTypeID(dataSet, attachmentTypeID) Then
            Throw New xAttachmentTypeNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("xAttachmentType")))
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Uses the key from GetFillParameters once that array exists; otherwise it loads the whole
    ''' table unpaged (start 0, maxRows -1).
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As xContactAttachmentTypeDataSet) As Integer Implements IxContactAttachmentTypeDataAdapter.Fill
        If fillDataParameters IsNot Nothing Then
            ' The parameter Value is converted through its string form and parsed as Int64, and
            ' the key overload throws when no row has that ID.
            Fill(dataSet, Int64.Parse(fillDataParameters(0).Value.ToString()))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                xContactAttachmentTypeSet = dataSet
                Me.LoadChildXattachmenttype(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds a detached row that carries the key for the WHERE parameter and loads every matching
    ''' row with no row limit. Returns True when RcdFound26 shows that at least one row was loaded.
    ''' </summary>
    Public Overridable Overloads Function FillByAttachmentTypeID(ByVal dataSet As xContactAttachmentTypeDataSet, ByVal attachmentTypeID As Int64) As Boolean Implements IxContactAttachmentTypeDataAdapter.FillByAttachmentTypeID
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        xContactAttachmentTypeSet = dataSet
        ' The row is not added to the table; it only carries the key that ScanByAttachmentTypeID
        ' binds.
        rowxAttachmentType = xContactAttachmentTypeSet.xAttachmentType.NewxAttachmentTypeRow()
        rowxAttachmentType.AttachmentTypeID = attachmentTypeID
        Try
            Me.LoadByAttachmentTypeID(0, -1)
            ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not treat them
            ' as inserts.
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        If (RcdFound26 = 0) Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' A typed data set is filled in place. Any other DataSet gets a temporary typed set whose
    ''' tables are then merged into it, and the result is 0.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IxContactAttachmentTypeDataAdapter.Fill, IDataAdapter.Fill
        xContactAttachmentTypeSet = TryCast(dataSet, xContactAttachmentTypeDataSet)
        If (xContactAttachmentTypeSet IsNot Nothing) Then
            Return Fill(xContactAttachmentTypeSet)
        Else
            xContactAttachmentTypeSet = New xContactAttachmentTypeDataSet
            Fill(xContactAttachmentTypeSet)
            dataSet.Merge(xContactAttachmentTypeSet)
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' startRow is zero-based and a negative maxRows means no limit; for example, startRow 20 with
    ''' maxRows 10 reads rows 21 to 30 in ID order.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As xContactAttachmentTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IxContactAttachmentTypeDataAdapter.FillPage
        InitializeMembers()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        xContactAttachmentTypeSet = dataSet
        Try
            Me.LoadChildXattachmenttype(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' The count runs on its own data store, which is disposed even when the query throws.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IxContactAttachmentTypeDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' NOLOCK reads without waiting for locks, so the count can include changes that are not
        ' yet committed.
        cmxAttachmentTypeSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [xAttachmentType] WITH (NOLOCK) ", False)
        xAttachmentTypeSelect1 = cmxAttachmentTypeSelect1.FetchData()
        ' A NULL count is taken as 0.
        If xAttachmentTypeSelect1.IsDBNull(0) Then
            recordCount = CInt(0)
        Else
            recordCount = xAttachmentTypeSelect1.GetInt32(0)
        End If
        xAttachmentTypeSelect1.Close()
        Return recordCount
    End Function
    ''' <summary>
    ''' Created on the first call as one Int64 parameter named AttachmentTypeID. The same array is
    ''' returned afterwards, so a Value the caller sets on it is the key the parameterless Fill
    ''' later uses.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            Dim parameter As DbParameter = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
            parameter.ParameterName = "AttachmentTypeID"
            parameter.DbType = DbType.Int64
            fillDataParameters = New DbParameter() _
                 {parameter}
        End If
        Return fillDataParameters
    End Function
    ''' <summary>
    ''' Saves all changed rows in one transaction. On any exception the transaction is rolled back
    ''' and the exception rethrown; AcceptChanges runs only after a successful commit.
    ''' </summary>
    Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IxContactAttachmentTypeDataAdapter.Update, IDataAdapter.Update
        InitializeMembers()
        ' CType throws for a DataSet of another type, so only a Nothing argument reaches the
        ' ArgumentException branch.
        xContactAttachmentTypeSet = CType(dataSet, xContactAttachmentTypeDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If (xContactAttachmentTypeSet IsNot Nothing) Then
            Try
                connDefault.BeginTransaction()
                For Each rowxAttachmentType In xContactAttachmentTypeSet.xAttachmentType
                    Me.rowxAttachmentType = rowxAttachmentType
                    ' Rows left unchanged since the last AcceptChanges are skipped.
                    If Deklarit.Data.Helpers.IsRowChanged(rowxAttachmentType) Then
                        Me.ReadRowXattachmenttype()
                        If (Me.rowxAttachmentType.RowState = DataRowState.Added) Then
                            Me.InsertXattachmenttype()
                        ElseIf Me._Gxremove Then
                            Me.Delete()
                        Else
                            Me.UpdateXattachmenttype()
                        End If
                    End If
                Next
                connDefault.Commit()
                ' Accepting after the commit leaves inserted rows holding their database-generated
                ' IDs as current, unchanged values.
                dataSet.AcceptChanges()
            Catch ex As Exception
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return Nothing
    End Function
    Private Sub LoadRowXattachmenttype()
        Me.AddRowXattachmenttype()
    End Sub
    ''' <summary>
    ''' Sets the statement mode from the row state and records the description to check later.
    ''' Modified and deleted rows use the Original version; added rows have none, so their current
    ''' value is used.
    ''' </summary>
    Private Sub ReadRowXattachmenttype()
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowxAttachmentType.RowState)
        If Not (rowxAttachmentType.RowState = DataRowState.Added) Then
            Me.m__AttachmentTypeDescriptionOriginal = rowxAttachmentType("AttachmentTypeDescription", DataRowVersion.Original)
        Else
            Me.m__AttachmentTypeDescriptionOriginal = rowxAttachmentType("AttachmentTypeDescription")
        End If
        Me._Gxremove = (rowxAttachmentType.RowState = DataRowState.Deleted)
        If Me._Gxremove Then
            ' Column values of a Deleted row cannot be read in their current version, so the later
            ' steps work on this clone, which holds the original values.
            rowxAttachmentType = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowxAttachmentType), xContactAttachmentTypeDataSet.xAttachmentTypeRow)
        End If
    End Sub
    ''' <summary>
    ''' Looks up one row by the current row's ID and copies its columns into that row, setting
    ''' RcdFound26 to 1 on a hit and 0 otherwise.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim rcdReader As System.Data.IDataReader
        Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WITH (NOLOCK) WHERE [AttachmentTypeID] = @AttachmentTypeID ", False)
        ' Parameters are added only when the command has none, so a command that already carries
        ' them does not get duplicates.
        If command.IDbCommand.Parameters.Count = 0 Then
            command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AttachmentTypeID", DbType.Int64))
        End If
        command.SetParameter(0, rowxAttachmentType("AttachmentTypeID"))
        rcdReader = command.FetchData()
        If command.HasMoreRows Then
            RcdFound26 = CShort(1)
            rowxAttachmentType("AttachmentTypeID") = dsDefault.Db.GetInt64(rcdReader, 0)
            rowxAttachmentType("AttachmentTypeDescription") = dsDefault.Db.GetString(rcdReader, 1)
            ' Gx_mode is saved and restored around the Select assignment, so its value ends
            ' unchanged.
            sMode26 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode26
        Else
            RcdFound26 = CShort(0)
        End If
        rcdReader.Close()
    End Sub
    ''' <summary>
    ''' Re-reads the row and fails if another session has it locked, if it is gone, or if its
    ''' description differs from the value captured by ReadRowXattachmenttype. Insert mode has no
    ''' stored row to compare, so the check is skipped.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyXattachmenttype()
        If Not (Gx_mode = StatementType.Insert) Then
            Dim rcdReader As System.Data.IDataReader
            ' UPDLOCK holds the row until the surrounding transaction ends, so no other writer can
            ' change it between this check and the write.
            Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WITH (UPDLOCK) WHERE [AttachmentTypeID] = @AttachmentTypeID ", False)
            If command.IDbCommand.Parameters.Count = 0 Then
                command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AttachmentTypeID", DbType.Int64))
            End If
            command.SetParameter(0, rowxAttachmentType("AttachmentTypeID"))
            rcdReader = command.FetchData()
            If command.Locked Then
                rcdReader.Close()
                Throw New xAttachmentTypeDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("xAttachmentType")))
            End If
            ' Only the description is compared, since the ID is the lookup key; a missing row and
            ' a changed description both raise the DataChanged exception.
            If (Not command.HasMoreRows OrElse Not Deklarit.Utils.StringUtil.ObjectStringEquals(Me.m__AttachmentTypeDescriptionOriginal, dsDefault.Db.GetString(rcdReader, 1))) Then
                rcdReader.Close()
                Throw New xAttachmentTypeDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("xAttachmentType")))
            End If
            rcdReader.Close()
        End If
    End Sub
    ''' <summary>
    ''' Inserts only the description so that the database assigns the ID, then writes that ID back
    ''' into the row before raising Updated.
    ''' </summary>
    Private Sub InsertXattachmenttype()
        Me.CheckOptimisticConcurrencyXattachmenttype()
        Me.AfterConfirmXattachmenttype()
        Dim rcdReader As System.Data.IDataReader
        ' SCOPE_IDENTITY returns the identity generated in this batch's scope, and it is read back
        ' through the same reader.
        Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("INSERT INTO [xAttachmentType] ([AttachmentTypeDescription]) VALUES (@AttachmentTypeDescription); SELECT SCOPE_IDENTITY()", False)
        If command.IDbCommand.Parameters.Count = 0 Then
            command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AttachmentTypeDescription", DbType.String, 50))
        End If
        command.ErrorMask = command.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        command.SetParameter(0, rowxAttachmentType("AttachmentTypeDescription"))
        rcdReader = command.FetchData()
        ' SCOPE_IDENTITY yields a decimal, so it is read with GetDecimal and converted; for
        ' example, 17.0 becomes 17.
        rowxAttachmentType.AttachmentTypeID = Convert.ToInt64(rcdReader.GetDecimal(0))
        rcdReader.Close()
        Me.OnxAttachmentTypeUpdated(New xAttachmentTypeEventArgs(rowxAttachmentType, StatementType.Insert))
        Me.EndLevelXattachmenttype()
    End Sub
    ''' <summary>
    ''' Runs after the concurrency check and the Updating event, and changes only the description of
    ''' the row with the current ID; the ID itself is never changed here.
    ''' </summary>
    Private Sub UpdateXattachmenttype()
        Me.CheckOptimisticConcurrencyXattachmenttype()
        Me.AfterConfirmXattachmenttype()
        Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("UPDATE [xAttachmentType] SET [AttachmentTypeDescription]=@AttachmentTypeDescription  WHERE [AttachmentTypeID] = @AttachmentTypeID", False)
        If command.IDbCommand.Parameters.Count = 0 Then
            command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AttachmentTypeDescription", DbType.String, 50))
            command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AttachmentTypeID", DbType.Int64))
        End If
        command.SetParameter(0, rowxAttachmentType("AttachmentTypeDescription"))
        command.SetParameter(1, rowxAttachmentType("AttachmentTypeID"))
        command.ExecuteStmt()
        Me.OnxAttachmentTypeUpdated(New xAttachmentTypeEventArgs(rowxAttachmentType, StatementType.Update))
        Me.EndLevelXattachmenttype()
    End Sub
    ''' <summary>
    ''' Sets Delete mode first, so the concurrency check runs and the Updating event reports a
    ''' delete.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = StatementType.Delete
        Me.CheckOptimisticConcurrencyXattachmenttype()
        Me.AfterConfirmXattachmenttype()
        Dim command As Deklarit.Data.ReadWriteCommand = connDefault.GetCommand("DELETE FROM [xAttachmentType]  WHERE [AttachmentTypeID] = @AttachmentTypeID", False)
        If command.IDbCommand.Parameters.Count = 0 Then
            command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AttachmentTypeID", DbType.Int64))
        End If
        command.ErrorMask = command.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        command.SetParameter(0, rowxAttachmentType("AttachmentTypeID"))
        command.ExecuteStmt()
        ' ForeignKeyError is read after ExecuteStmt and relies on the ForeignKey bit added to
        ' ErrorMask above; CheckDeleteErrorsXattachmenttype turns it into a table-specific
        ' exception.
        If command.ForeignKeyError Then
            Me.CheckDeleteErrorsXattachmenttype()
        End If
        Me.OnxAttachmentTypeUpdated(New xAttachmentTypeEventArgs(rowxAttachmentType, StatementType.Delete))
        ' This Delete acts on the clone made in ReadRowXattachmenttype.
        rowxAttachmentType.Delete()
        ' Gx_mode is saved around EndLevelXattachmenttype and restored afterwards.
        sMode26 = Gx_mode
        Gx_mode = StatementType.Delete
        Me.EndLevelXattachmenttype()
        Gx_mode = sMode26
    End Sub
    ''' <summary>
    ''' Finds which child table still references the ID. eaAssetAttachment is checked first, then
    ''' xAttachment, and the first with any row raises the matching InvalidDelete exception; if
    ''' neither has one, nothing is thrown.
    ''' </summary>
    Private Sub CheckDeleteErrorsXattachmenttype()
        Dim rcdReader As System.Data.IDataReader
        Dim cmdTemp As Deklarit.Data.ReadWriteCommand
        Dim rcdReaderTemp As System.Data.IDataReader
        cmdTemp = connDefault.GetCommand("SELECT TOP 1 [AssetAttachmentID] FROM [eaAssetAttachment] WITH (NOLOCK) WHERE [AttachmentTypeID] = @AttachmentTypeID ", False)
        If cmdTemp.IDbCommand.Parameters.Count = 0 Then
            cmdTemp.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AttachmentTypeID", DbType.Int64))
        End If
        cmdTemp.SetParameter(0, rowxAttachmentType("AttachmentTypeID"))
        rcdReaderTemp = cmdTemp.FetchData()
        If cmdTemp.HasMoreRows Then
            rcdReaderTemp.Close()
            Throw New eaAssetAttachmentInvalidDeleteException(String.Format(resourceManager.GetString("del"), "eaAssetAttachment"))
        End If
        rcdReaderTemp.Close()
        cmdTemp = connDefault.GetCommand("SELECT TOP 1 [AttachmentID] FROM [xAttachment] WITH (NOLOCK) WHERE [AttachmentTypeID] = @AttachmentTypeID ", False)
        If cmdTemp.IDbCommand.Parameters.Count = 0 Then
            cmdTemp.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AttachmentTypeID", DbType.Int64))
        End If
        cmdTemp.SetParameter(0, rowxAttachmentType("AttachmentTypeID"))
        rcdReader = cmdTemp.FetchData()
        If cmdTemp.HasMoreRows Then
            rcdReader.Close()
            Throw New xAttachmentInvalidDeleteException(String.Format(resourceManager.GetString("del"), "xAttachment"))
        End If
        rcdReader.Close()
    End Sub
    ''' <summary>
    ''' Resets the modified flag after each write.
    ''' </summary>
    Private Sub EndLevelXattachmenttype()
        IsModified = CShort(0)
    End Sub
    ''' <summary>
    ''' Builds a key-filtered SELECT in one of three shapes: TOP n for a first page, a ROW_NUMBER
    ''' window for later pages, or a plain SELECT when maxRows is negative. It then binds the
    ''' current row's ID and loads the results.
    ''' </summary>
    Private Sub ScanByAttachmentTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[AttachmentTypeID] = @AttachmentTypeID"
        ' A maxRows below 0 means no limit; with startRow 0, a TOP clause is enough.
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = ("SELECT TOP " _
                            + (maxRows.ToString + ("  " _
                            + (Me.m_SelectString26 + ("  FROM [xAttachmentType] TM1 WITH (NOLOCK)" _
                            + (Me.m_WhereString + " ORDER BY TM1.[AttachmentTypeID]"))))))
            Else
                ' ROW_NUMBER starts at 1, so a zero-based startRow maps to startRow+1 through
                ' startRow+maxRows; for example, startRow 5 and maxRows 5 give rows 6 to 10.
                scmdbuf = (" SELECT * FROM ( SELECT  " _
                            + (Me.m_SelectString26 + (", ROW_NUMBER() OVER " _
                            + (" (  ORDER BY " _
                            + ("TM1.[AttachmentTypeID] ) AS DK_PAGENUM " _
                            + ("  FROM [xAttachmentType] TM1 WITH (NOLOCK) " _
                            + (Me.m_WhereString + (" ) AS DK_PAGE" _
                            + (" WHERE DK_PAGENUM BETWEEN " _
                            + ((startRow + 1).ToString + (" AND " _
                            + (startRow + maxRows).ToString)))))))))))
            End If
        Else
            scmdbuf = ("SELECT " _
                        + (Me.m_SelectString26 + (" FROM [xAttachmentType] TM1 WITH (NOLOCK)" _
                        + (Me.m_WhereString + " ORDER BY TM1.[AttachmentTypeID] "))))
        End If
        cmxAttachmentTypeSelect4 = connDefault.GetCommand(scmdbuf, False)
        If cmxAttachmentTypeSelect4.IDbCommand.Parameters.Count = 0 Then
            cmxAttachmentTypeSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AttachmentTypeID", DbType.Int64))
        End If
        ' The key comes from the detached row that FillByAttachmentTypeID prepared.
        cmxAttachmentTypeSelect4.SetParameter(0, rowxAttachmentType("AttachmentTypeID"))
        xAttachmentTypeSelect4 = cmxAttachmentTypeSelect4.FetchData()
        ' RcdFound26 is cleared before the first row is examined, so an empty result leaves it at
        ' 0.
        RcdFound26 = CShort(0)
        Me.ScanLoadXattachmenttype()
        Me.LoadDataXattachmenttype(maxRows)
    End Sub
    ''' <summary>
    ''' Uses the same three query shapes with no WHERE clause, reading the whole table or one page
    ''' of it in ID order; no parameters are bound.
    ''' </summary>
    Private Sub ScanStartXattachmenttype(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = ("SELECT TOP " _
                            + (maxRows.ToString + ("  " _
                            + (Me.m_SelectString26 + ("  FROM [xAttachmentType] TM1 WITH (NOLOCK)" _
                            + (Me.m_WhereString + " ORDER BY TM1.[AttachmentTypeID]"))))))
            Else
                scmdbuf = (" SELECT * FROM ( SELECT  " _
                            + (Me.m_SelectString26 + (", ROW_NUMBER() OVER " _
                            + (" (  ORDER BY " _
                            + ("TM1.[AttachmentTypeID] ) AS DK_PAGENUM " _
                            + ("  FROM [xAttachmentType] TM1 WITH (NOLOCK) " _
                            + (Me.m_WhereString + (" ) AS DK_PAGE" _
                            + (" WHERE DK_PAGENUM BETWEEN " _
                            + ((startRow + 1).ToString + (" AND " _
                            + (startRow + maxRows).ToString)))))))))))
            End If
        Else
            scmdbuf = ("SELECT " _
                        + (Me.m_SelectString26 + (" FROM [xAttachmentType] TM1 WITH (NOLOCK)" _
                        + (Me.m_WhereString + " ORDER BY TM1.[AttachmentTypeID] "))))
        End If
        cmxAttachmentTypeSelect4 = connDefault.GetCommand(scmdbuf, False)
        xAttachmentTypeSelect4 = cmxAttachmentTypeSelect4.FetchData()
        RcdFound26 = CShort(0)
        Me.ScanLoadXattachmenttype()
        Me.LoadDataXattachmenttype(maxRows)
    End Sub
    ''' <summary>
    ''' HasMoreRows takes the result of Read, which tells ScanLoadXattachmenttype whether a row
    ''' exists.
    ''' </summary>
    Private Sub ScanNextXattachmenttype()
        cmxAttachmentTypeSelect4.HasMoreRows = xAttachmentTypeSelect4.Read
        RcdFound26 = CShort(0)
        Me.ScanLoadXattachmenttype()
    End Sub
    ''' <summary>
    ''' Callers reset RcdFound26 to 0 first. The first row is read straight after FetchData without
    ''' a Read call, so HasMoreRows is what says whether that row exists.
    ''' </summary>
    Private Sub ScanLoadXattachmenttype()
        Gx_mode = StatementType.Select
        If cmxAttachmentTypeSelect4.HasMoreRows Then
            RcdFound26 = CShort(1)
            rowxAttachmentType("AttachmentTypeID") = dsDefault.Db.GetInt64(xAttachmentTypeSelect4, 0)
            rowxAttachmentType("AttachmentTypeDescription") = dsDefault.Db.GetString(xAttachmentTypeSelect4, 1)
        End If
    End Sub
    Private Sub ScanEndXattachmenttype()
        xAttachmentTypeSelect4.Close()
    End Sub
    ''' <summary>
    ''' Raised just before the write statement, so a handler that throws stops that write and,
    ''' through Update's catch, rolls back the whole batch.
    ''' </summary>
    Private Sub AfterConfirmXattachmenttype()
        Me.OnxAttachmentTypeUpdating(New xAttachmentTypeEventArgs(Me.rowxAttachmentType, Me.Gx_mode))
    End Sub
    ''' <summary>
    ''' The new row stays detached until AddRowXattachmenttype adds it.
    ''' </summary>
    Private Sub CreateNewRowXattachmenttype()
        Me.rowxAttachmentType = Me.xContactAttachmentTypeSet.xAttachmentType.NewxAttachmentTypeRow()
    End Sub
    ''' <summary>
    ''' Load mode stays on while rows are read, and the caller's EnforceConstraints setting is
    ''' restored afterwards.
    ''' </summary>
    Private Sub LoadChildXattachmenttype(ByVal startRow As Integer, ByVal maxRows As Integer)
        Me.CreateNewRowXattachmenttype()
        Dim enableConstraints As Boolean = Me.xContactAttachmentTypeSet.EnforceConstraints
        Me.xContactAttachmentTypeSet.xAttachmentType.BeginLoadData()
        Me.ScanStartXattachmenttype(startRow, maxRows)
        Me.xContactAttachmentTypeSet.xAttachmentType.EndLoadData()
        Me.xContactAttachmentTypeSet.EnforceConstraints = enableConstraints
    End Sub
    ''' <summary>
    ''' Adds rows from the open reader until it runs out or maxRows rows have been added, keeping a
    ''' spare detached row ready for the next read. A negative maxRows never equals count, so every
    ''' row is read.
    ''' </summary>
    Private Sub LoadDataXattachmenttype(ByVal maxRows As Integer)
        Dim count As Integer = 0
        If (Me.RcdFound26 <> 0) Then
            Me.ScanLoadXattachmenttype()
            ' For example, with maxRows 2 the loop adds two rows and stops at count 2 even if the
            ' reader has more.
            Do While ((Me.RcdFound26 <> 0) AndAlso (count <> maxRows))
                count = (count + 1)
                Me.LoadRowXattachmenttype()
                Me.CreateNewRowXattachmenttype()
                Me.ScanNextXattachmenttype()
            Loop
        End If
        ' A non-empty load reports RcdFound26 = 1, even though the last ScanNext cleared it.
        If (count > 0) Then
            Me.RcdFound26 = 1
        End If
        Me.ScanEndXattachmenttype()
        ' Points the current row at the last row actually in the table rather than at the unused
        ' spare row.
        If (Me.xContactAttachmentTypeSet.xAttachmentType.Count > 0) Then
            Me.rowxAttachmentType = Me.xContactAttachmentTypeSet.xAttachmentType(Me.xContactAttachmentTypeSet.xAttachmentType.Count - 1)
        End If
    End Sub
    ''' <summary>
    ''' Key-filtered counterpart of LoadChildXattachmenttype, with the same load-mode and constraint
    ''' handling.
    ''' </summary>
    Private Sub LoadByAttachmentTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enableConstraints As Boolean = Me.xContactAttachmentTypeSet.EnforceConstraints
        Me.xContactAttachmentTypeSet.xAttachmentType.BeginLoadData()
        Me.ScanByAttachmentTypeID(startRow, maxRows)
        Me.xContactAttachmentTypeSet.xAttachmentType.EndLoadData()
        Me.xContactAttachmentTypeSet.EnforceConstraints = enableConstraints
        If (Me.xContactAttachmentTypeSet.xAttachmentType.Count > 0) Then
            Me.rowxAttachmentType = Me.xContactAttachmentTypeSet.xAttachmentType(Me.xContactAttachmentTypeSet.xAttachmentType.Count - 1)
        End If
    End Sub
    Private Sub AddRowXattachmenttype()
        Me.xContactAttachmentTypeSet.xAttachmentType.AddxAttachmentTypeRow(Me.rowxAttachmentType)
    End Sub
    ''' <summary>
    ''' Raised after each insert, update and delete with the row and the statement type; after an
    ''' insert the row already holds its generated ID.
    ''' </summary>
    Public Event xAttachmentTypeUpdated As xAttachmentTypeUpdateEventHandler
    Private Sub OnxAttachmentTypeUpdated(ByVal e As xAttachmentTypeEventArgs)
        If (Not (xAttachmentTypeUpdatedEvent) Is Nothing) Then
            RaiseEvent xAttachmentTypeUpdated(Me, e)
        End If
    End Sub
    ''' <summary>
    ''' Raised before each write, after the concurrency check has passed.
    ''' </summary>
    Public Event xAttachmentTypeUpdating As xAttachmentTypeUpdateEventHandler
    Private Sub OnxAttachmentTypeUpdating(ByVal e As xAttachmentTypeEventArgs)
        If (Not (xAttachmentTypeUpdatingEvent) Is Nothing) Then
            RaiseEvent xAttachmentTypeUpdating(Me, e)
        End If
    End Sub
#Region "Helper Methods & Properties"
    ''' <summary>
    ''' Disposes the data store created by InitializeMembers; the public operations call this in
    ''' Finally blocks, so the store is released after each call.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Resets per-operation state. An unset Transaction is taken from the thread's named data slot,
    ''' so a transaction stored there is joined by this adapter.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        RcdFound26 = CShort(0)
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__AttachmentTypeDescriptionOriginal = New Object
        IsModified = CShort(0)
        m_WhereString = ""
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub
#End Region
#Region "Event Enums & Classes"
    ''' <summary>
    ''' Event data for Updating and Updated; the Row setter lets a handler replace the row reference
    ''' this object holds.
    ''' </summary>
    Public Class xAttachmentTypeEventArgs
        Inherits System.EventArgs
        Private m_statementType As StatementType
        Private m_dataRow As xContactAttachmentTypeDataSet.xAttachmentTypeRow
        Public Sub New(ByVal row As xContactAttachmentTypeDataSet.xAttachmentTypeRow, ByVal statementType As StatementType)
            MyBase.New()
            m_dataRow = row
            m_statementType = statementType
        End Sub
        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property
        Public Property Row() As xContactAttachmentTypeDataSet.xAttachmentTypeRow
            Get
                Return Me.m_dataRow
            End Get
            Set(ByVal Value As xContactAttachmentTypeDataSet.xAttachmentTypeRow)
                Me.m_dataRow = Value
            End Set
        End Property
    End Class
#End Region
#Region "Custom Exceptions"
    ''' <summary>
    ''' Thrown by the key-based Fill when no row matches; the protected constructor supports
    ''' deserialization, as the Serializable attribute requires.
    ''' </summary>
    <Serializable()> _
Public Class xAttachmentTypeNotFoundException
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
    ''' Thrown by the concurrency check when the row is locked by another session.
    ''' </summary>
    <Serializable()> _
Public Class xAttachmentTypeDataLockedException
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
    ''' Thrown when the row is missing or its description changed after it was read.
    ''' </summary>
    <Serializable()> _
    Public Class xAttachmentTypeDataChangedException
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
    ''' <summary>
    ''' Thrown when deleting a type that eaAssetAttachment rows still reference.
    ''' </summary>
    <Serializable()> _
Public Class eaAssetAttachmentInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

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
    ''' Thrown when deleting a type that xAttachment rows still reference.
    ''' </summary>
    <Serializable()> _
Public Class xAttachmentInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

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
    ''' <summary>
    ''' Signature shared by the Updating and Updated events.
    ''' </summary>
    Public Delegate Sub xAttachmentTypeUpdateEventHandler(ByVal sender As Object, ByVal e As xContactAttachmentTypeDataAdapter.xAttachmentTypeEventArgs)
End Class
