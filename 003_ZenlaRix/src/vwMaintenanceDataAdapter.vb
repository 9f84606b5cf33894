' Reads rows of the eaMaintenance table, inner-joined to their eaMaintenanceOccurs row, for one
' MaintenanceID into the eaMaintenance table of a typed vwMaintenanceDataSet, either whole or as a
' page. Each Fill or FillPage resets the working fields, takes a read/write connection bound to
' the current transaction, stores the id, rebuilds the ORDER BY strings from Order, and then calls
' executePrivate. executePrivate builds the SQL, copies each column into a value field and a null
' flag, and adds the row as unchanged. Overloads without an id reuse the id held in the cached
' fill parameter. Command text, readers, the current row and column values all live in instance
' fields, so calls on one instance must not overlap.
Imports Deklarit.Data
Imports System.Data
Imports DeklaritException.DeklaritExceptionHandler
Imports DeklaritLibrary.FileUtils

''' <summary>
''' Implements both the standard IDataAdapter contract and IvwMaintenanceDataAdapter; the
''' IDataAdapter members that would change mappings, schema or data are fixed or refused, so only
''' the fill and count paths read anything.
''' </summary>
Public Class vwMaintenanceDataAdapter
    Implements System.Data.IDataAdapter, IvwMaintenanceDataAdapter
    
    '''***************************************************************************
    ''' <Description>Hidden dataset object used in fill methods</Description>
    '''***************************************************************************
    Private vwMaintenanceSet As vwMaintenanceDataSet

    ''' <summary>
    ''' Transaction the reads run under, passed to GetReadWriteConnection by every fill and count.
    ''' When it is Nothing, Initialize takes one from the thread's named data slot, so only Fill and
    ''' FillPage fall back to that thread-level transaction.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    '''***************************************************************************
    ''' Filter Condition variable
    '''***************************************************************************
    Private filterCondition As String

    '''***************************************************************************
    ''' Filter String
    '''***************************************************************************
    Private filterString As String

    '''***************************************************************************
    ''' Filter String with condition
    '''***************************************************************************
    Private filterStringCond As String

    '''***************************************************************************
    ''' Defines the default sort order for the fill method results
    '''***************************************************************************
    Private orderString As String

    '''***************************************************************************
    ''' Reverses the default sort order for the fill method results
    '''***************************************************************************
    Private reverseOrderString As String

    '''***************************************************************************
    ''' Defines an ArrayList for user defined sorts
    '''***************************************************************************
    Private orderArray As System.Collections.ArrayList

    Public Property [Transaction]() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Replacing or editing this list takes effect at the next Fill or FillPage, which rebuild
    ''' orderString and reverseOrderString from it; every item must be an OrderAttribute or the cast
    ''' in GetOrderString fails.
    ''' </summary>
    Public Property [Order]() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    '''***************************************************************************
    ''' Generates the Order String for the given ArrayList of order attributes
    '''***************************************************************************
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        ' Joins each attribute's column name into an ORDER BY clause. An attribute gets DESC when
        ' its own direction differs from AscendingOrder, so passing False flips every entry. For
        ' the default list of MaintenanceID ascending, True gives " ORDER BY  TM1.[MaintenanceID]"
        ' and False gives " ORDER BY  TM1.[MaintenanceID] DESC". An empty list never enters the
        ' loop and gives an empty string.
        Dim attribute As OrderAttribute
        Dim returnBuffer As String = ""
        Dim orderByString As String = ""
        If ListOrder.Count > 0 Then
            orderByString = " ORDER BY "
        End If

        Dim enumerator As System.Collections.IEnumerator = ListOrder.GetEnumerator
        Try
            While enumerator.MoveNext
                attribute = CType(enumerator.Current, OrderAttribute)
                If attribute.OrderAttributeAscending = AscendingOrder Then
                    returnBuffer &= orderByString & " " & attribute.OrderAttributeString
                Else
                    returnBuffer &= orderByString & " " & attribute.OrderAttributeString & " DESC"
                End If
                ' After the first item the separator becomes a comma. For example, MaintenanceID
                ' ascending followed by MaintenanceStartDate descending, asked for ascending,
                ' yields " ORDER BY  TM1.[MaintenanceID],  TM1.[MaintenanceStartDate] DESC".
                orderByString = ", "
            End While
        Finally
            ' The enumerator is disposed only when it implements IDisposable, which is what a For
            ' Each loop does in its own Finally.
            If TypeOf enumerator Is System.IDisposable Then
                TryCast(enumerator, System.IDisposable).Dispose()
            End If
        End Try
        Return returnBuffer
    End Function

    '''***************************************************************************
    ''' The DataStore that will be used by the DataAdapter
    '''***************************************************************************
    Private dsDefault As New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    ''' <summary>
    ''' Connection taken from dsDefault at the start of each fill or count, bound to the Transaction
    ''' value at that moment; executePrivate and GetInternalRecordCount create their commands from
    ''' it.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection

    Public Sub New()
        ' The default sort must be in place before the order strings are computed, since
        ' GetOrderString reads Order; a new adapter therefore sorts by MaintenanceID ascending.
        Init_order_Eamaintenance()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary></summary>
    Public Property MissingMappingAction() As MissingMappingAction _
        Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' Passthrough is reported and changes are ignored, because rows are written straight
            ' into the fixed typed columns rather than through table mappings.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            ' No-Op for fixed column collection
        End Set
    End Property

    ''' <summary></summary>
    Public Property MissingSchemaAction() As MissingSchemaAction _
        Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            ' Ignore is reported for the same reason, and no fill path reads either of these two
            ' properties.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            ' No-Op for fixed column collection
        End Set
    End Property

    ''' <summary></summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection _
        Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on each read, so mappings added to it are lost
            ' and never affect filling.
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary></summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As DataTable() _
        Implements System.Data.IDataAdapter.FillSchema
        ' Returns the tables already present in the given DataSet, copied into an array;
        ' schemaType is not consulted and nothing is read from the database. An empty DataSet
        ' gives a zero-length array, since the upper bound is -1.
        Dim Schemas(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(Schemas, 0)
        Return Schemas
    End Function

    ''' <summary></summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer _
        Implements System.Data.IDataAdapter.Update
        ' Writing back is refused: any Update call throws InvalidOperationException.
        Throw New InvalidOperationException
    End Function

    '''***************************************************************************
    ''' Cached array of DbParameter objects, used for Fill method.
    '''***************************************************************************
    Private fillDataParameters() As System.Data.Common.DbParameter

    ''' <summary></summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() _
        Implements System.Data.IDataAdapter.GetFillParameters
        ' The array is created once per instance and then reused, so the Value stored by
        ' SetFillParameters survives between calls and the overloads without an id can read it
        ' back. It holds one Int32 parameter named intMaintenanceID, made through the SqlClient
        ' provider factory.
        If fillDataParameters Is Nothing Then
            Dim parameter As System.Data.Common.DbParameter
            parameter = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
            parameter.ParameterName = "intMaintenanceID"
            parameter.DbType = DbType.Int32
            fillDataParameters = New System.Data.Common.DbParameter() {parameter}
        End If
        Return fillDataParameters
    End Function

    ''' <summary></summary>
    Private Sub SetFillParameters( _
            ByVal intMaintenanceID As System.Int32)
        ' The value is stored on every call, and the overloads without an id read their id from
        ' it.
        If fillDataParameters Is Nothing Then
            ' Called for its side effect of creating the cached array, so that index 0 exists for
            ' the assignment below.
            GetFillParameters()
        End If
        fillDataParameters(0).Value = intMaintenanceID
    End Sub

    ''' <summary></summary>
    Public Overridable Function Fill( _
            ByVal dataSet As vwMaintenanceDataSet _
            , ByVal intMaintenanceID As System.Int32 _
            ) As Integer Implements IvwMaintenanceDataAdapter.Fill
        ' Initialize runs first because it resets AV8intMain and the working fields and may load
        ' Transaction from the thread slot. The connection below must see that transaction, and
        ' the id must be stored after the reset or it would be cleared.
        Initialize()
        '****************************************************************************
        ' Initialize the Read/Write connection object
        '****************************************************************************
        Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' executePrivate adds rows to this field's table, so it must point at the caller's DataSet
        ' before the query runs.
        Me.vwMaintenanceSet = dataSet
        SetFillParameters( intMaintenanceID)
        ' AV8intMain is the value executePrivate binds to @intMaintenanceID; the cached fill
        ' parameter is set as well so that later overloads without an id repeat this id.
        Me.AV8intMain = intMaintenanceID
        ' Update the default orderString in case the consumer changed the Order ArryaList property
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
            ' Start row 0 with maxRows -1 selects the unpaged query, and the read loop's rowCount
            ' <> -1 test never stops it, so every matching row is read.
            Me.executePrivate(0, -1)
        Finally
            ' The data store is disposed even when the query throws.
            Me.Cleanup()
        End Try
        ' The result is 0 whatever number of rows was added; callers that need a count use
        ' GetRecordCount.
        Return 0
    End Function

    ''' <summary>Filles the given vwMaintenanceDataSet with the requested page of
    ''' the existing rows.</summary>
    Public Overridable Function FillPage( _
            ByVal dataSet As vwMaintenanceDataSet _
            , ByVal intMaintenanceID As System.Int32 _
            , ByVal startRow As Integer _
            , ByVal maxRows As Integer _
            ) As Int32 Implements IvwMaintenanceDataAdapter.FillPage
        Initialize()
        '****************************************************************************
        ' Initialize the Read/Write connection object
        '****************************************************************************
        Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.vwMaintenanceSet = dataSet
        SetFillParameters( intMaintenanceID)
        Me.AV8intMain = intMaintenanceID
        ' Update the default orderString in case the consumer changed the Order ArryaList property
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
            ' The page bounds pass straight to executePrivate. For example, startRow 20 and
            ' maxRows 10 request rows 21 to 30 of the ordered result, startRow 0 uses a TOP query,
            ' and a negative maxRows ignores startRow and reads every row.
            Me.executePrivate(startRow, maxRows)
        Finally
            Me.Cleanup()
        End Try
        ' As in Fill, 0 is returned regardless of how many rows were added.
        Return 0
    End Function

    ''' <summary>Gives the number of rows matching to the given primary key values.
    ''' </summary>
    Public Overridable Function GetRecordCount( _
            ByVal intMaintenanceID As System.Int32 _
            ) As Int32 Implements IvwMaintenanceDataAdapter.GetRecordCount
        Try
            ' Storing the id in the cached fill parameter means a later Fill(dataSet) without an
            ' id will use this same id.
            SetFillParameters(intMaintenanceID)
            Return GetInternalRecordCount(intMaintenanceID)
        Finally
            ' Cleanup disposes the data store after counting, whether the count succeeded or
            ' threw.
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts rows of eaMaintenance with the given MaintenanceID that have a matching
    ''' eaMaintenanceOccurs row, using the same inner join as the fill query. The Filter text is not
    ''' part of this query, and the T1 alias here differs from the TM1 alias in attributeNames, so
    ''' no order string is used.
    ''' </summary>
    Private Function GetInternalRecordCount( _
                      ByVal intMaintenanceID As System.Int32 _
            ) As Int32
        '****************************************************************************
        ' Initialize the Read/Write connection object
        '****************************************************************************
        Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Dim WhereString As String = ""
        ' The WHERE clause holds only the id parameter; the id value is bound below rather than
        ' written into the SQL text.
        WhereString = " WHERE T1.[MaintenanceID] = @intMaintenanceID"
        scmdbuf = "SELECT COUNT(*) FROM ([eaMaintenance] T1 INNER JOIN [eaMaintenanceOccurs] T2 ON T2.[MaintenanceOccursID] = T1.[MaintenanceOccursID])" _
                     & WhereString & "  "

        ' Initialize Command object
        cmeaMaintenanceSelect1 = connDefault.GetCommand(scmdbuf, False)
        '****************************************************************************
        ' Add the parameters.
        '****************************************************************************
        If cmeaMaintenanceSelect1.IDbCommand.Parameters.Count = 0 Then
            ' The parameter is added only when the command has none, so a command that already
            ' carries it does not get a second one; SetParameter then fills position 0.
            cmeaMaintenanceSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intMaintenanceID", DbType.Int32))
        End If

        cmeaMaintenanceSelect1.SetParameter( 0, intMaintenanceID)

        '****************************************************************************
        ' Fetch data from the database
        '****************************************************************************
        cmeaMaintenanceSelect1.ErrorMask = cmeaMaintenanceSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        Me.eaMaintenanceSelect1 = cmeaMaintenanceSelect1.FetchData
        ' The COUNT value is read from column 0 of the returned reader, and a DBNull there is
        ' taken as zero.
        If Me.eaMaintenanceSelect1.IsDBNull( 0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = Me.eaMaintenanceSelect1.GetInt32( 0)
        End If
        ' The reader is closed here because nothing reads from it after the count has been taken.
        eaMaintenanceSelect1.Close()

        Return m_RecordCount
    End Function


    Public Overridable Function Fill( _
        ByVal dataSet As System.Data.DataSet _
        ) As Integer _
        Implements System.Data.IDataAdapter.Fill, IvwMaintenanceDataAdapter.Fill

        ' A typed DataSet is filled directly. Any other DataSet gets a fresh typed set that is
        ' filled and then merged in, so its tables gain the eaMaintenance schema and rows through
        ' Merge.
        vwMaintenanceSet = TryCast(dataSet, vwMaintenanceDataSet)
        If Not vwMaintenanceSet Is Nothing Then
            Return Fill( vwMaintenanceSet)
        End If
        vwMaintenanceSet = New vwMaintenanceDataSet
        ' This overload has no id argument, so it throws ArgumentException when no fill parameter
        ' array exists yet.
        Fill( vwMaintenanceSet)
        dataSet.Merge(vwMaintenanceSet)
        Return 0
    End Function

    Public Overridable Function FillPage( _
        ByVal dataSet As System.Data.DataSet, _
            ByVal startRow As Integer, _
            ByVal maxRows As Integer _
        ) As Int32 _
        Implements IvwMaintenanceDataAdapter.FillPage
        ' Same typed-or-merge routing as Fill(DataSet), with the page bounds passed through
        ' unchanged.
        vwMaintenanceSet = TryCast(dataSet, vwMaintenanceDataSet)
        If Not vwMaintenanceSet Is Nothing Then
            Return FillPage( vwMaintenanceSet, startRow, maxRows)
        End If
        vwMaintenanceSet = New vwMaintenanceDataSet
        FillPage( vwMaintenanceSet, startRow, maxRows)
        dataSet.Merge(vwMaintenanceSet)
        Return 0
    End Function

    ''' <summary>Filles the vwMaintenanceDataSet with the specified rows.</summary>
    Public Overridable Function Fill(ByVal dataSet As vwMaintenanceDataSet) As Integer Implements IvwMaintenanceDataAdapter.Fill
        ' Reuses the id last placed in the cached fill parameter, either by SetFillParameters or
        ' by a caller through GetFillParameters. The value is round-tripped through ToString and
        ' Int32.Parse, so it must be text or a number that parses as Int32.
        If Not Me.fillDataParameters Is Nothing Then
            Fill( _
                 dataSet _
                , System.Int32.Parse(fillDataParameters(0).Value.ToString()) _
                )
        Else
            ' Without a parameter array no id has ever been given, so the call is rejected.
            Throw New System.ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>Filles the vwMaintenanceDataSet with the specified rows.</summary>
    Public Overridable Function FillPage(ByVal dataSet As vwMaintenanceDataSet, _
            ByVal startRow As Integer, _
            ByVal maxRows As Integer) As Integer Implements IvwMaintenanceDataAdapter.FillPage
        ' Page version of the overload without an id; it has the same reliance on the stored
        ' parameter value.
        If Not Me.fillDataParameters Is Nothing Then
            FillPage( _
                 dataSet _
                , System.Int32.Parse(fillDataParameters(0).Value.ToString()) _
                , startRow _
                , maxRows _
                )
        Else
            Throw New System.ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Reader for the count query; eaMaintenanceSelect2 below is the reader that the fill loop
    ''' walks.
    ''' </summary>
    Private eaMaintenanceSelect1 As IDataReader

    Private eaMaintenanceSelect2 As IDataReader

    ''' <summary>
    ''' Commands paired with the two readers: Select1 serves GetInternalRecordCount and Select2
    ''' serves executePrivate.
    ''' </summary>
    Private cmeaMaintenanceSelect1 As ReadWriteCommand
    Private cmeaMaintenanceSelect2 As ReadWriteCommand

    ''' <summary>
    ''' Builds and runs the select for the id in AV8intMain against connDefault and adds each row
    ''' read to vwMaintenanceSet. Fill or FillPage must set those fields and the order strings
    ''' first. A maxRows below zero means no limit; otherwise startRow 0 uses TOP and a later start
    ''' uses a ROW_NUMBER window.
    ''' </summary>
    Public Sub executePrivate( _
            ByVal startRow As Integer, _
            ByVal maxRows As Integer)
        
        ' The built Filter string goes right after WHERE and before the id test, so it becomes the
        ' leading part of the predicate. While Filter has never been set, filterString is Nothing,
        ' which the & operator treats as an empty string.
        m_WhereString = " WHERE " & filterString & "  TM1.[MaintenanceID] = @intMaintenanceID"

        If maxRows >= 0 Then
            If startRow = 0 Then
                ' First page: TOP n keeps the server from returning more than maxRows rows. With
                ' maxRows 0 the query returns nothing, and the loop also stops at once because
                ' rowCount starts equal to maxRows.
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[MaintenanceID], TM1.[MaintenanceOccursID], TM1.[MaintenanceInstructions], TM1.[MaintenanceStartDate], TM1.[MaintenanceAssignedToID], TM1.[MaintenanceWarrantyEnds], TM1.[MaintenanceWarrantyBegins], TM1.[MaintenanceWarrantyProvider], T2.[MaintenanceOccursDescription], T2.[MaintenanceOccursNoOfDays], T2.[MaintenanceOccursNoOfMonths], T2.[MaintenanceOccursIsActive], T2.[MaintenanceOccursDayOfTheWeek], T2.[MaintenanceOccursNoOfWeeks], T2.[MaintenanceOccursUseMonthMethod1], T2.[MaintenanceOccursTabSelected] " _
                         & " FROM ([eaMaintenance] TM1 INNER JOIN [eaMaintenanceOccurs] T2 ON T2.[MaintenanceOccursID] = TM1.[MaintenanceOccursID])" _
                         & m_WhereString & orderString
            Else
                If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' Later pages number the ordered rows with ROW_NUMBER over orderString and keep
                ' those from startRow+1 to startRow+maxRows; startRow 20 with maxRows 10 gives
                ' BETWEEN 21 AND 30. ROW_NUMBER needs the ORDER BY, so this path depends on Order
                ' holding at least one attribute.
                scmdbuf = " SELECT * FROM ( SELECT " & " TM1.[MaintenanceID], TM1.[MaintenanceOccursID], TM1.[MaintenanceInstructions], TM1.[MaintenanceStartDate], TM1.[MaintenanceAssignedToID], TM1.[MaintenanceWarrantyEnds], TM1.[MaintenanceWarrantyBegins], TM1.[MaintenanceWarrantyProvider], T2.[MaintenanceOccursDescription], T2.[MaintenanceOccursNoOfDays], T2.[MaintenanceOccursNoOfMonths], T2.[MaintenanceOccursIsActive], T2.[MaintenanceOccursDayOfTheWeek], T2.[MaintenanceOccursNoOfWeeks], T2.[MaintenanceOccursUseMonthMethod1], T2.[MaintenanceOccursTabSelected], ROW_NUMBER() OVER " _
                         & " ( " & orderString & " ) AS DK_PAGENUM  " _
                         & " FROM ([eaMaintenance] TM1 INNER JOIN [eaMaintenanceOccurs] T2 ON T2.[MaintenanceOccursID] = TM1.[MaintenanceOccursID]) " & m_WhereString _
                         & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & startRow + 1 & " AND " & startRow + maxRows
            End If
        Else
            ' No page limit: all rows for the id are selected in the current order.
            scmdbuf = "SELECT TM1.[MaintenanceID], TM1.[MaintenanceOccursID], TM1.[MaintenanceInstructions], TM1.[MaintenanceStartDate], TM1.[MaintenanceAssignedToID], TM1.[MaintenanceWarrantyEnds], TM1.[MaintenanceWarrantyBegins], TM1.[MaintenanceWarrantyProvider], T2.[MaintenanceOccursDescription], T2.[MaintenanceOccursNoOfDays], T2.[MaintenanceOccursNoOfMonths], T2.[MaintenanceOccursIsActive], T2.[MaintenanceOccursDayOfTheWeek], T2.[MaintenanceOccursNoOfWeeks], T2.[MaintenanceOccursUseMonthMethod1], T2.[MaintenanceOccursTabSelected]" _
                         & " FROM ([eaMaintenance] TM1 INNER JOIN [eaMaintenanceOccurs] T2 ON T2.[MaintenanceOccursID] = TM1.[MaintenanceOccursID])" _
                         & m_WhereString & orderString & " "
        End If

        '****************************************************************************
        ' Initialize Command object
        '****************************************************************************
        cmeaMaintenanceSelect2 = connDefault.GetCommand( scmdbuf, False)

        '****************************************************************************
        ' Add the parameters.
        '****************************************************************************
        If cmeaMaintenanceSelect2.IDbCommand.Parameters.Count = 0 Then
            cmeaMaintenanceSelect2.IDbCommand.Parameters.Add( dsDefault.GetDbParameter( "@intMaintenanceID", DbType.Int32))
        End If
        ' Position 0 is bound to AV8intMain, which Fill and FillPage set after Initialize has
        ' cleared it.
        cmeaMaintenanceSelect2.SetParameter( 0, AV8intMain)

        '****************************************************************************
        ' Fetch data from the database
        '****************************************************************************
        cmeaMaintenanceSelect2.ErrorMask = cmeaMaintenanceSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        Me.eaMaintenanceSelect2 = cmeaMaintenanceSelect2.FetchData

        Dim rowCount As Integer = 0
        ' Rows are read until the command reports none left or maxRows rows have been added. For
        ' Fill, maxRows is -1, which rowCount never equals, so only the end of the data stops the
        ' loop.
        While cmeaMaintenanceSelect2.HasMoreRows AndAlso (rowCount <> maxRows)
            ' Columns are read by ordinal in the order of the SELECT list, so indexes 0 to 15 must
            ' match the column order in all three query strings and in attributeNames.
            m_MaintenanceID = Me.dsDefault.Db.GetInt64(eaMaintenanceSelect2, 0, Me.m__MaintenanceIDIsNull)
            m_MaintenanceOccursID = Me.dsDefault.Db.GetInt64(eaMaintenanceSelect2, 1, Me.m__MaintenanceOccursIDIsNull)
            m_MaintenanceInstructions = Me.dsDefault.Db.GetString(eaMaintenanceSelect2, 2, Me.m__MaintenanceInstructionsIsNull)
            m_MaintenanceStartDate = Me.dsDefault.Db.GetDateTime(eaMaintenanceSelect2, 3, Me.m__MaintenanceStartDateIsNull)
            m_MaintenanceAssignedToID = Me.dsDefault.Db.GetInt32(eaMaintenanceSelect2, 4, Me.m__MaintenanceAssignedToIDIsNull)
            m_MaintenanceWarrantyEnds = Me.dsDefault.Db.GetDateTime(eaMaintenanceSelect2, 5, Me.m__MaintenanceWarrantyEndsIsNull)
            m_MaintenanceWarrantyBegins = Me.dsDefault.Db.GetDateTime(eaMaintenanceSelect2, 6, Me.m__MaintenanceWarrantyBeginsIsNull)
            m_MaintenanceWarrantyProvider = Me.dsDefault.Db.GetString(eaMaintenanceSelect2, 7, Me.m__MaintenanceWarrantyProviderIsNull)
            m_MaintenanceOccursDescription = Me.dsDefault.Db.GetString(eaMaintenanceSelect2, 8, Me.m__MaintenanceOccursDescriptionIsNull)
            m_MaintenanceOccursNoOfDays = Me.dsDefault.Db.GetInt32(eaMaintenanceSelect2, 9, Me.m__MaintenanceOccursNoOfDaysIsNull)
            m_MaintenanceOccursNoOfMonths = Me.dsDefault.Db.GetInt32(eaMaintenanceSelect2, 10, Me.m__MaintenanceOccursNoOfMonthsIsNull)
            m_MaintenanceOccursIsActive = Me.dsDefault.Db.GetBoolean(eaMaintenanceSelect2, 11, Me.m__MaintenanceOccursIsActiveIsNull)
            m_MaintenanceOccursDayOfTheWeek = Me.dsDefault.Db.GetInt32(eaMaintenanceSelect2, 12, Me.m__MaintenanceOccursDayOfTheWeekIsNull)
            m_MaintenanceOccursNoOfWeeks = Me.dsDefault.Db.GetInt32(eaMaintenanceSelect2, 13, Me.m__MaintenanceOccursNoOfWeeksIsNull)
            m_MaintenanceOccursUseMonthMethod1 = Me.dsDefault.Db.GetBoolean(eaMaintenanceSelect2, 14, Me.m__MaintenanceOccursUseMonthMethod1IsNull)
            m_MaintenanceOccursTabSelected = Me.dsDefault.Db.GetInt32(eaMaintenanceSelect2, 15, Me.m__MaintenanceOccursTabSelectedIsNull)
            m_MaintenanceOccursDescription = Me.dsDefault.Db.GetString(eaMaintenanceSelect2, 8, Me.m__MaintenanceOccursDescriptionIsNull)
            m_MaintenanceOccursNoOfDays = Me.dsDefault.Db.GetInt32(eaMaintenanceSelect2, 9, Me.m__MaintenanceOccursNoOfDaysIsNull)
            m_MaintenanceOccursNoOfMonths = Me.dsDefault.Db.GetInt32(eaMaintenanceSelect2, 10, Me.m__MaintenanceOccursNoOfMonthsIsNull)
            m_MaintenanceOccursIsActive = Me.dsDefault.Db.GetBoolean(eaMaintenanceSelect2, 11, Me.m__MaintenanceOccursIsActiveIsNull)
            m_MaintenanceOccursDayOfTheWeek = Me.dsDefault.Db.GetInt32(eaMaintenanceSelect2, 12, Me.m__MaintenanceOccursDayOfTheWeekIsNull)
            m_MaintenanceOccursNoOfWeeks = Me.dsDefault.Db.GetInt32(eaMaintenanceSelect2, 13, Me.m__MaintenanceOccursNoOfWeeksIsNull)
            m_MaintenanceOccursUseMonthMethod1 = Me.dsDefault.Db.GetBoolean(eaMaintenanceSelect2, 14, Me.m__MaintenanceOccursUseMonthMethod1IsNull)
            m_MaintenanceOccursTabSelected = Me.dsDefault.Db.GetInt32(eaMaintenanceSelect2, 15, Me.m__MaintenanceOccursTabSelectedIsNull)

            ' A new row from the typed table; it is filled column by column and attached only by
            ' AddRowEamaintenance.
            roweaMaintenance = Me.vwMaintenanceSet.eaMaintenance.NeweaMaintenanceRow

            ' IIf evaluates both branches and boxes the value. A column whose null flag is set
            ' stores DBNull, and the value read for it is discarded.
            roweaMaintenance.Item("MaintenanceID") = IIf(Me.m__MaintenanceIDIsNull, Convert.DBNull, Me.m_MaintenanceID)
            roweaMaintenance.Item("MaintenanceOccursID") = IIf(Me.m__MaintenanceOccursIDIsNull, Convert.DBNull, Me.m_MaintenanceOccursID)
            roweaMaintenance.Item("MaintenanceInstructions") = IIf(Me.m__MaintenanceInstructionsIsNull, Convert.DBNull, Me.m_MaintenanceInstructions)
            roweaMaintenance.Item("MaintenanceStartDate") = IIf(Me.m__MaintenanceStartDateIsNull, Convert.DBNull, Me.m_MaintenanceStartDate)
            roweaMaintenance.Item("MaintenanceAssignedToID") = IIf(Me.m__MaintenanceAssignedToIDIsNull, Convert.DBNull, Me.m_MaintenanceAssignedToID)
            roweaMaintenance.Item("MaintenanceWarrantyEnds") = IIf(Me.m__MaintenanceWarrantyEndsIsNull, Convert.DBNull, Me.m_MaintenanceWarrantyEnds)
            roweaMaintenance.Item("MaintenanceWarrantyBegins") = IIf(Me.m__MaintenanceWarrantyBeginsIsNull, Convert.DBNull, Me.m_MaintenanceWarrantyBegins)
            roweaMaintenance.Item("MaintenanceWarrantyProvider") = IIf(Me.m__MaintenanceWarrantyProviderIsNull, Convert.DBNull, Me.m_MaintenanceWarrantyProvider)
            roweaMaintenance.Item("MaintenanceOccursDescription") = IIf(Me.m__MaintenanceOccursDescriptionIsNull, Convert.DBNull, Me.m_MaintenanceOccursDescription)
            roweaMaintenance.Item("MaintenanceOccursNoOfDays") = IIf(Me.m__MaintenanceOccursNoOfDaysIsNull, Convert.DBNull, Me.m_MaintenanceOccursNoOfDays)
            roweaMaintenance.Item("MaintenanceOccursNoOfMonths") = IIf(Me.m__MaintenanceOccursNoOfMonthsIsNull, Convert.DBNull, Me.m_MaintenanceOccursNoOfMonths)
            roweaMaintenance.Item("MaintenanceOccursIsActive") = IIf(Me.m__MaintenanceOccursIsActiveIsNull, Convert.DBNull, Me.m_MaintenanceOccursIsActive)
            roweaMaintenance.Item("MaintenanceOccursDayOfTheWeek") = IIf(Me.m__MaintenanceOccursDayOfTheWeekIsNull, Convert.DBNull, Me.m_MaintenanceOccursDayOfTheWeek)
            roweaMaintenance.Item("MaintenanceOccursNoOfWeeks") = IIf(Me.m__MaintenanceOccursNoOfWeeksIsNull, Convert.DBNull, Me.m_MaintenanceOccursNoOfWeeks)
            roweaMaintenance.Item("MaintenanceOccursUseMonthMethod1") = IIf(Me.m__MaintenanceOccursUseMonthMethod1IsNull, Convert.DBNull, Me.m_MaintenanceOccursUseMonthMethod1)
            roweaMaintenance.Item("MaintenanceOccursTabSelected") = IIf(Me.m__MaintenanceOccursTabSelectedIsNull, Convert.DBNull, Me.m_MaintenanceOccursTabSelected)

            '****************************************************************************
            '					|           Row processing
            ' Typed Dataset eaMaintenance
            '                <== Typed Datarow
            '* Add row when all values are retrieved
            '****************************************************************************
            AddRowEamaintenance()
            ' The counter is compared with maxRows in the loop test, and Read advances the reader
            ' and sets whether the command has another row.
            rowCount += 1
            cmeaMaintenanceSelect2.HasMoreRows = eaMaintenanceSelect2.Read
        End While
        ' The reader is closed and the data store disposed here; Fill and FillPage also call
        ' Cleanup in their Finally blocks.
        eaMaintenanceSelect2.Close()
        Cleanup()
    End Sub

    ''' <summary>
    ''' Row under construction, shared between the read loop and AddRowEamaintenance.
    ''' </summary>
    Dim roweaMaintenance As vwMaintenanceDataSet.eaMaintenanceRow
    ''' <summary>
    ''' The MaintenanceID bound into the fill query. Initialize resets it to 0, so each fill assigns
    ''' it only after Initialize has run.
    ''' </summary>
    Dim AV8intMain As Int32

    ''' <summary>
    ''' Holds the last count produced by GetInternalRecordCount.
    ''' </summary>
    Private m_RecordCount As Integer
    Private m_MaintenanceAssignedToID As System.Int32
    Private m_MaintenanceOccursNoOfDays As System.Int32
    Private m_MaintenanceOccursNoOfMonths As System.Int32
    Private m_MaintenanceOccursDayOfTheWeek As System.Int32
    Private m_MaintenanceOccursNoOfWeeks As System.Int32
    Private m_MaintenanceOccursTabSelected As System.Int32
    Private m_MaintenanceID As System.Int64
    Private m_MaintenanceOccursID As System.Int64
    ''' <summary>
    ''' scmdbuf holds the SQL text of the current command and m_WhereString holds the fill query's
    ''' WHERE clause; both are rebuilt on each call.
    ''' </summary>
    Private scmdbuf, m_WhereString As String
    Private sWhereSep As String
    Private m_MaintenanceStartDate As System.DateTime
    Private m_MaintenanceWarrantyEnds As System.DateTime
    Private m_MaintenanceWarrantyBegins As System.DateTime
    ''' <summary>
    ''' One null flag per selected column; each flag is set while reading and tested when the row's
    ''' items are assigned.
    ''' </summary>
    Private m__MaintenanceIDIsNull As Boolean
    Private m__MaintenanceOccursIDIsNull As Boolean
    Private m__MaintenanceInstructionsIsNull As Boolean
    Private m__MaintenanceStartDateIsNull As Boolean
    Private m__MaintenanceAssignedToIDIsNull As Boolean
    Private m__MaintenanceWarrantyEndsIsNull As Boolean
    Private m__MaintenanceWarrantyBeginsIsNull As Boolean
    Private m__MaintenanceWarrantyProviderIsNull As Boolean
    Private m__MaintenanceOccursDescriptionIsNull As Boolean
    Private m__MaintenanceOccursNoOfDaysIsNull As Boolean
    Private m__MaintenanceOccursNoOfMonthsIsNull As Boolean
    Private m__MaintenanceOccursIsActiveIsNull As Boolean
    Private m_MaintenanceOccursIsActive As Boolean
    Private m__MaintenanceOccursDayOfTheWeekIsNull As Boolean
    Private m__MaintenanceOccursNoOfWeeksIsNull As Boolean
    Private m__MaintenanceOccursUseMonthMethod1IsNull As Boolean
    Private m_MaintenanceOccursUseMonthMethod1 As Boolean
    Private m__MaintenanceOccursTabSelectedIsNull As Boolean

    Private m_MaintenanceInstructions As System.String
    Private m_MaintenanceWarrantyProvider As System.String
    Private m_MaintenanceOccursDescription As System.String
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    Protected Sub Cleanup()
        ' Disposes the data store that supplies connections; each fill or count asks it for a
        ' connection again at its start.
        Me.dsDefault.Dispose()
    End Sub
    ''<summary> Add row to the eaMaintenance table.</summary>
    Private Sub AddRowEamaintenance()
        ' AcceptChanges right after adding leaves the row Unchanged, so filled rows are not seen
        ' as pending inserts by GetChanges.
        Me.vwMaintenanceSet.eaMaintenance.AddeaMaintenanceRow(Me.roweaMaintenance)
        Me.roweaMaintenance.AcceptChanges()
    End Sub

    ''<summary> Property for filter Condition </summary>
    Public Property Filter() As String Implements IvwMaintenanceDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            ' The raw condition and the string built from it by QueryHelper.AddFilterString are
            ' kept separately. The getter returns the raw text, while executePrivate inserts the
            ' built string after WHERE.
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property


    ''<Description>Initializes the default ORDER BY attributes.</Description>
    Private Sub Init_order_Eamaintenance()
        ' A new list replaces any custom Order and holds MaintenanceID ascending as the only sort
        ' key.
        Order = New System.Collections.ArrayList
        Me.Order.Add(New vwMaintenanceDataAdapter.OrderAttribute(vwMaintenanceDataAdapter.Attribute.MaintenanceID, True))
    End Sub

    ''<summary>Enumerates the various attributes for SELECT.</summary>
    Public Enum Attribute
        ''' <summary>
        ''' Each member's numeric value, 0 to 15, indexes attributeNames, so members and names must
        ''' stay in the same order.
        ''' </summary>
        MaintenanceID
        MaintenanceOccursID
        MaintenanceInstructions
        MaintenanceStartDate
        MaintenanceAssignedToID
        MaintenanceWarrantyEnds
        MaintenanceWarrantyBegins
        MaintenanceWarrantyProvider
        MaintenanceOccursDescription
        MaintenanceOccursNoOfDays
        MaintenanceOccursNoOfMonths
        MaintenanceOccursIsActive
        MaintenanceOccursDayOfTheWeek
        MaintenanceOccursNoOfWeeks
        MaintenanceOccursUseMonthMethod1
        MaintenanceOccursTabSelected
    End Enum
    'this is to store the names of the columns including the aliases
    Private Shared attributeNames() As String = New String() {"TM1.[MaintenanceID]", "TM1.[MaintenanceOccursID]", "TM1.[MaintenanceInstructions]", "TM1.[MaintenanceStartDate]", "TM1.[MaintenanceAssignedToID]", "TM1.[MaintenanceWarrantyEnds]", "TM1.[MaintenanceWarrantyBegins]", "TM1.[MaintenanceWarrantyProvider]", "T2.[MaintenanceOccursDescription]", "T2.[MaintenanceOccursNoOfDays]", "T2.[MaintenanceOccursNoOfMonths]", "T2.[MaintenanceOccursIsActive]", "T2.[MaintenanceOccursDayOfTheWeek]", "T2.[MaintenanceOccursNoOfWeeks]", "T2.[MaintenanceOccursUseMonthMethod1]", "T2.[MaintenanceOccursTabSelected]"}

    ''<summary>Helper class for order by on an Attribute</summary>
    Public Class OrderAttribute
        ''' <summary>
        ''' OrderAttributeString is looked up once in the constructor, so changing
        ''' OrderAttributeName later does not change the column written by GetOrderString.
        ''' </summary>
        Public OrderAttributeName As vwMaintenanceDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As vwMaintenanceDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        ''' <summary>
        ''' Shorthand for an ascending sort on the attribute.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As vwMaintenanceDataAdapter.Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    'return the full name of the attribute
    Public Shared Function GetAttributeName(ByVal attribute As vwMaintenanceDataAdapter.Attribute) As String
        ' Indexes attributeNames by the enum's value; a value outside 0 to 15 throws
        ' IndexOutOfRangeException.
        Return attributeNames(attribute)
    End Function

    Private Sub Initialize()
        Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        ' Every working field is reset so that values from a previous fill cannot carry into this
        ' one; columns start as not null, holding zero, an empty string, False or
        ' DateTime.MinValue.
        Me.AV8intMain = 0
        Me.scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""

        Me.m__MaintenanceIDIsNull = False

        m_MaintenanceID = 0

        Me.m__MaintenanceOccursIDIsNull = False

        m_MaintenanceOccursID = 0

        Me.m__MaintenanceInstructionsIsNull = False

        m_MaintenanceInstructions = ""

        Me.m__MaintenanceStartDateIsNull = False

        m_MaintenanceStartDate = DateTime.MinValue

        Me.m__MaintenanceAssignedToIDIsNull = False

        m_MaintenanceAssignedToID = 0

        Me.m__MaintenanceWarrantyEndsIsNull = False

        m_MaintenanceWarrantyEnds = DateTime.MinValue

        Me.m__MaintenanceWarrantyBeginsIsNull = False

        m_MaintenanceWarrantyBegins = DateTime.MinValue

        Me.m__MaintenanceWarrantyProviderIsNull = False

        m_MaintenanceWarrantyProvider = ""

        Me.m__MaintenanceOccursDescriptionIsNull = False

        m_MaintenanceOccursDescription = ""

        Me.m__MaintenanceOccursNoOfDaysIsNull = False

        m_MaintenanceOccursNoOfDays = 0

        Me.m__MaintenanceOccursNoOfMonthsIsNull = False

        m_MaintenanceOccursNoOfMonths = 0

        Me.m__MaintenanceOccursIsActiveIsNull = False

        m_MaintenanceOccursIsActive = False

        Me.m__MaintenanceOccursDayOfTheWeekIsNull = False

        m_MaintenanceOccursDayOfTheWeek = 0

        Me.m__MaintenanceOccursNoOfWeeksIsNull = False

        m_MaintenanceOccursNoOfWeeks = 0

        Me.m__MaintenanceOccursUseMonthMethod1IsNull = False

        m_MaintenanceOccursUseMonthMethod1 = False

        Me.m__MaintenanceOccursTabSelectedIsNull = False

        m_MaintenanceOccursTabSelected = 0


        ' A transaction is taken from the thread's named data slot only when none was set
        ' explicitly, using the same slot name the DataStore was built with. A slot holding
        ' Nothing leaves Transaction as Nothing.
        If (Me.Transaction Is Nothing) Then
            Me.Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

End Class
