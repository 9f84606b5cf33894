Option Strict Off
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Reflection
Imports System.Threading

Imports Deklarit.Data
Imports Deklarit.Utils

''' <summary>
''' Read-only adapter that loads vwAuditReportDataSet.eaTransaction from eaTransaction joined to
''' eaAsset and eaAssetType. Filter and Order are built into the SQL text, and Update always
''' throws.
''' </summary>
Public Class vwAuditReportDataAdapter
    Implements System.Data.IDataAdapter, IvwAuditReportDataAdapter

    ''' <summary>
    ''' Points at the dataset being filled and is replaced on every Fill or FillPage call.
    ''' </summary>
    Private vwAuditReportSet As vwAuditReportDataSet
    ''' <summary>
    ''' If this is still Nothing when a fill starts, Initialize takes the transaction from the
    ''' thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction

    ' FilterCondition attribute.
    Private filterCondition As String
    ' Filterstring attribute.
    Private filterString As String
    ' Filterstringcond attribute.
    Private filterStringCond As String
    ' Orderstring attribute.
    Private orderString As String
    ' Orderstring attribute.
    Private reverseOrderString As String
    ' Orderarray attribute.
    Private orderArray As ArrayList

    ' FillData method parameters array
    Private fillDataParameters As DbParameter()

    ''' <summary>
    ''' Each fetched record gets a new row here, which is added to the table and then accepted.
    ''' </summary>
    Private roweaTransaction As vwAuditReportDataSet.eaTransactionRow


    Private m_RecordCount As Integer
    ''' <summary>
    ''' Set only for pages with startRow above 0, and zero there means the page lies past the
    ''' last row.
    ''' </summary>
    Private m_TopRowCount As Integer
    ' Data members for table TM1 mapped on table "eaTransaction".
    Private m_TransactionTypeID As Int64, m_AssetID As Int64, m_AssetTypeID As Int64
    ' Data members for table 'ReadWrite' command.
    Private scmdbuf As String, m_WhereString As String, sWhereSep As String
    ' Data members for the 'Select' command.
    Private m_TransactionDate As Date
    ''' <summary>
    ''' Each Db.Get call sets its flag, and the flag decides whether the row receives DBNull
    ''' instead of the fetched value.
    ''' </summary>
    Private m__AssetNoIsNull As Boolean, m__AssetTypeDescriptionIsNull As Boolean, m__AssetSerialNoIsNull As Boolean, m__TransactionDateIsNull As Boolean
    Private m__TransactionTypeIDIsNull As Boolean, m__AssetIDIsNull As Boolean, m__AssetTypeIDIsNull As Boolean
    ' Output-variables for the 'Select' command
    Private m_AssetNo As String, m_AssetTypeDescription As String, m_AssetSerialNo As String

    ' Attributes names.
    Shared attributeNames As String() = {"T2.[AssetNo]", "T3.[AssetTypeDescription]", "T2.[AssetSerialNo]", "TM1.[TransactionDate]", "TM1.[TransactionTypeID]"}

    ' Datastore variable.
    Private dsDefault As DataStore

    Private defaultResourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    ' Table 'ReadWrite' command variables for the 'Select' command.
    Private cmeaTransactionSelect1 As ReadWriteCommand
    Private eaTransactionSelect1 As IDataReader
    ' Table 'ReadWrite' command variables for the 'Select' command.
    Private cmeaTransactionSelect2 As ReadWriteCommand
    Private eaTransactionSelect2 As IDataReader


    ''' <summary>
    ''' The data store is created once here, while the order strings are rebuilt on every fill.
    ''' </summary>
    Public Sub New()

        ' Initializes the data store. 
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ' Order array and order strings initialization.
        Init_order_Eatransaction()
        ' Order starts as an empty list, so both strings are empty and no ORDER BY is added
        ' until Order is filled.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

    End Sub

    ''' <summary>
    ''' Set this to join an outer transaction, because an explicit value takes precedence over
    ''' the thread slot.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' One ORDER BY column, with its SQL column text looked up in attributeNames by enum value
    ''' when constructed.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    ' Order property.
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ' Returns a comma-separated order string.
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
    
        Dim sOrderString As String = ""
        Dim sOrderAtt As String = ""
        ' An empty list gives an empty string, so no ORDER BY clause is appended.
        If ListOrder.Count > 0 Then
            sOrderAtt = " ORDER BY "
        End If
        Dim orderAttr As OrderAttribute
        ' With [AssetNo ascending, TransactionDate descending] and True the result is " ORDER
        ' BY  T2.[AssetNo],  TM1.[TransactionDate] DESC". With False every direction is
        ' flipped. Every item must be an OrderAttribute.
        For Each orderAttr In ListOrder
            If orderAttr.OrderAttributeAscending = AscendingOrder Then
                sOrderString = sOrderString & sOrderAtt & " " & orderAttr.OrderAttributeString
            Else
                sOrderString = sOrderString & sOrderAtt & " " & orderAttr.OrderAttributeString & " DESC"
            End If
            sOrderAtt = ", "
        Next
        Return sOrderString
    End Function

    ' MissingMappingAction property.
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' Mapping behaviour is fixed, and the setter discards whatever value it is given.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            ' Do nothing
        End Set
    End Property

    ' MissingSchemaAction property.
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            ' Do nothing
        End Set
    End Property

    ' TableMappings property.
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on each call, so any mapping added to it is
            ' not kept.
            Return New DataTableMappingCollection
        End Get
    End Property

    ' FillSchema method.
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dataTables As DataTable()
        ReDim dataTables(dataSet.Tables.Count - 1)
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    ' Update method.
    ' This method is not supported as IDataAdapter interface excpects strongly typed
    ' datasets whereas this adapter is designed to be used with the Deklarit DataSet
    ' "vwAuditReportDataSet".
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    ' GetFillParameters method.
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' Created lazily as an empty array because the filter is placed in the SQL text and
        ' not passed as parameters.
        If (fillDataParameters Is Nothing) Then
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            ReDim fillDataParameters(-1)
        End If
        Return fillDataParameters
    End Function

    ' Fill method.
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwAuditReportDataAdapter.Fill

        vwAuditReportSet = TryCast(dataSet, vwAuditReportDataSet)

        ' checking whether the reference was successfully casted - the dataset passed 
        ' into the fill method is typed as vwAuditReportDataSet dataset

        If Not (vwAuditReportSet Is Nothing) Then
            ' The static type of the argument is vwAuditReportDataSet, so this calls the typed
            ' overload.
            Return Me.Fill(vwAuditReportSet)
        End If

        ' at this point we know that generic dataset was passed to this
        ' method so we can create a new typed datased create it and merge data from the passed
        ' generic datased

        vwAuditReportSet = New vwAuditReportDataSet
        Me.Fill(vwAuditReportSet)
        ' merge data from the passed dataset
        dataSet.Merge(vwAuditReportSet)
        ' Returns 0 whatever number of rows was loaded.
        Return 0

    End Function

    ' FillPage method.
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAuditReportDataAdapter.FillPage
        vwAuditReportSet = TryCast(dataSet, vwAuditReportDataSet)

        ' checking whether the reference was successfully casted - the dataset passed
        ' into the fill method is typed as vwAuditReportDataSet dataset
        If Not (vwAuditReportSet Is Nothing) Then
            Return Me.FillPage(vwAuditReportSet, startRow, maxRows)
        End If

        ' at this point we know that generic dataset was passed to this
        ' method so we can create a new typed datased create it and merge data from the passed
        ' generic datased
        vwAuditReportSet = New vwAuditReportDataSet
        Me.FillPage(vwAuditReportSet, startRow, maxRows)
        ' merge data from the passed dataset
        dataSet.Merge(vwAuditReportSet)
        Return 0
    End Function

    ' Fill method overload accepting a vwAuditReport dataset.
    Public Overridable Function Fill(ByVal dataSet As vwAuditReportDataSet) As Integer Implements IvwAuditReportDataAdapter.Fill

        ' Initialize has to run before GetReadWriteConnection so that a transaction in the
        ' thread slot is already set when the connection is requested.
        Initialize()
        ' Getting a connection from the datastore.
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' Get a typed dataset reference from the parameter list.
        vwAuditReportSet = dataSet
        ' Create a 'empty' eaTransaction table row.
        roweaTransaction = vwAuditReportSet.eaTransaction.NeweaTransactionRow()

        ' Order and order strings.
        orderString = GetOrderString(Me.Order, True)
        ' Rebuilt here so that Order changes made after construction affect this query.
        reverseOrderString = GetOrderString(Me.Order, False)

        ' The Finally releases the data store even when the query throws.
        Try
            ' executePrivate method with default startRow (0) and maxRows (-1) values
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try

        ' Always 0. Read the row count from the table or from GetRecordCount.
        Return 0
    End Function

    ' FillPage method overload accepting a vwAuditReport dataset.
    Public Overridable Function FillPage(ByVal dataSet As vwAuditReportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAuditReportDataAdapter.FillPage

        ' Same order as Fill, with Initialize before the connection so the thread-slot
        ' transaction is used.
        Initialize()
        ' Getting a connection from the datastore.
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' Get a typed dataset reference from the parameter list.
        vwAuditReportSet = dataSet
        ' Create a 'empty' eaTransaction table row.
        roweaTransaction = vwAuditReportSet.eaTransaction.NeweaTransactionRow()

        ' Order strings.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        Try
            ' executePrivate method with supplied startRow and maxRows values
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ' GetRecordCount method.
    Public Overridable Function GetRecordCount() As Integer Implements IvwAuditReportDataAdapter.GetRecordCount

        ' Initialize is not called here, so only a transaction set through the property is
        ' used.
        Try
            Return GetInternalRecordCount()
        Finally
            ' Releases the data store.
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' The count query applies the current Filter, so it counts only the joined rows that
    ''' match it.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer

        ' Getting a connection from the datastore.
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        Dim userNameClause As String = ""

        ' RecordCount command text initialization.
        scmdbuf = "SELECT COUNT(*) FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID])" & userNameClause & filterString & _
                  "  "
        ' RecordCount command initialization.
        cmeaTransactionSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmeaTransactionSelect1.ErrorMask = cmeaTransactionSelect1.ErrorMask Or ErrorMask.NotFound

        ' RecordCount command execution and fetch.
        eaTransactionSelect1 = cmeaTransactionSelect1.FetchData()

        ' A NULL count is read as 0.
        If eaTransactionSelect1.IsDBNull(0) = True Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaTransactionSelect1.GetInt32(0)
        End If
        ' The reader is closed before the page query reuses the connection.
        eaTransactionSelect1.Close()

        Return m_RecordCount
    End Function

    ' Execute method.
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Selects the appropriate fields to be retrieved from the catalog.
        m_WhereString = filterString & "  "
        ' maxRows below 0 returns all rows. startRow 0 uses TOP maxRows. A startRow above 0
        ' uses the nested NOT IN query. maxRows 0 with startRow 0 produces TOP 0 and loads
        ' nothing.
        If maxRows >= 0 Then
            ' Zero based "startRow".
            If startRow = 0 Then
                ' "maxRows" > 0 and "startRow" = 0.
                scmdbuf = "SELECT TOP " & maxRows.ToString() & " " & " TM1.[TransactionID], T2.[AssetNo], T3.[AssetTypeDescription], T2.[AssetSerialNo], TM1.[TransactionDate], TM1.[TransactionTypeID], TM1.[AssetID], T2.[AssetTypeID] FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID])" & m_WhereString & orderString & ""
            Else
                ' "maxRows" > 0 and "startRow" > 0.
                ' Prepare the WHERE string separator (could be either [WHERE] or [AND]).
                If m_WhereString.TrimEnd(" ") = "".TrimEnd(" ") Then
                    ' With an empty filter only padding remains, so the NOT IN condition opens
                    ' the WHERE clause itself. Otherwise it is joined to the filter with AND.
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If

                Dim itotalMatch As Integer
                ' This call replaces connDefault and cmeaTransactionSelect1 before the page
                ' query is built.
                itotalMatch = GetInternalRecordCount()
                ' Adjust the m_TopRowCount index: if this is the last page the size
                ' of the page will be maxRows - ((itotalMatch+1)-(startRow+maxRows).
                m_TopRowCount = IIf((itotalMatch >= (startRow + maxRows)), maxRows, IIf((itotalMatch >= startRow), itotalMatch - startRow, 0))

                ' This leaves without running a query, and the caller's Finally still releases
                ' the data store.
                If m_TopRowCount = 0 Then
                    Exit Sub
                End If

                ' The inner TOP startRow picks the IDs to skip, the middle TOP maxRows picks
                ' the next page, and the outer query puts it back in order. For example,
                ' startRow 20 and maxRows 10 give rows 21 to 30 under orderString.
                scmdbuf = "SELECT TM1.[TransactionID], T2.[AssetNo], T3.[AssetTypeDescription], T2.[AssetSerialNo], TM1.[TransactionDate], TM1.[TransactionTypeID], TM1.[AssetID], T2.[AssetTypeID] FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID]) WHERE TM1.[TransactionID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[TransactionID] " & " FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID])" & m_WhereString & sWhereSep & "TM1.[TransactionID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[TransactionID] " & " FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID])" & m_WhereString & orderString & ")" & orderString & ")" & orderString & ""
            End If
        Else
            ' Without TOP the loop reads every row, because iIndex never equals a negative
            ' maxRows.
            scmdbuf = "SELECT TM1.[TransactionID], T2.[AssetNo], T3.[AssetTypeDescription], T2.[AssetSerialNo], TM1.[TransactionDate], TM1.[TransactionTypeID], TM1.[AssetID], T2.[AssetTypeID] FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID])" & m_WhereString & orderString & " "
        End If

        ' Select command initialization.
        cmeaTransactionSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmeaTransactionSelect2.ErrorMask = cmeaTransactionSelect2.ErrorMask Or ErrorMask.NotFound

        ' Select command execution and fetch.
        eaTransactionSelect2 = cmeaTransactionSelect2.FetchData()
        ' Counts the rows added, so the loop stops once maxRows rows have been loaded.
        Dim iIndex As Integer = 0
        ' Columns are read before Read is called, so the loop relies on FetchData leaving the
        ' reader on the first row and setting HasMoreRows.
        Do While cmeaTransactionSelect2.HasMoreRows AndAlso iIndex <> maxRows

            '=====================================================================

            ' Fetching data into class variables.

            m_AssetNo = dsDefault.Db.GetString(eaTransactionSelect2, 1, m__AssetNoIsNull)
            ' Ordinals follow the SELECT list: 0 TransactionID (not read), 1 AssetNo, 2
            ' AssetTypeDescription, 3 AssetSerialNo, 4 TransactionDate, 5 TransactionTypeID, 6
            ' AssetID, 7 AssetTypeID. If the SELECT changes, these must change with it.
            m_AssetTypeDescription = dsDefault.Db.GetString(eaTransactionSelect2, 2, m__AssetTypeDescriptionIsNull)
            m_AssetSerialNo = dsDefault.Db.GetString(eaTransactionSelect2, 3, m__AssetSerialNoIsNull)
            m_TransactionDate = dsDefault.Db.GetDateTime(eaTransactionSelect2, 4, m__TransactionDateIsNull)
            m_TransactionTypeID = dsDefault.Db.GetInt64(eaTransactionSelect2, 5, m__TransactionTypeIDIsNull)
            m_AssetID = dsDefault.Db.GetInt64(eaTransactionSelect2, 6, m__AssetIDIsNull)
            m_AssetTypeID = dsDefault.Db.GetInt64(eaTransactionSelect2, 7, m__AssetTypeIDIsNull)

            m_AssetNo = dsDefault.Db.GetString(eaTransactionSelect2, 1, m__AssetNoIsNull)
            m_AssetSerialNo = dsDefault.Db.GetString(eaTransactionSelect2, 3, m__AssetSerialNoIsNull)
            m_AssetTypeID = dsDefault.Db.GetInt64(eaTransactionSelect2, 7, m__AssetTypeIDIsNull)
            m_AssetTypeDescription = dsDefault.Db.GetString(eaTransactionSelect2, 2, m__AssetTypeDescriptionIsNull)

            ' Assigning fetched values tmp.
            roweaTransaction = vwAuditReportSet.eaTransaction.NeweaTransactionRow()
            ' Only these five columns are stored in the row, and a set null flag stores
            ' DBNull.
            roweaTransaction.Item("AssetNo") = IIf(m__AssetNoIsNull, Convert.DBNull, m_AssetNo)
            roweaTransaction.Item("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, Convert.DBNull, m_AssetTypeDescription)
            roweaTransaction.Item("AssetSerialNo") = IIf(m__AssetSerialNoIsNull, Convert.DBNull, m_AssetSerialNo)
            roweaTransaction.Item("TransactionDate") = IIf(m__TransactionDateIsNull, Convert.DBNull, m_TransactionDate)
            roweaTransaction.Item("TransactionTypeID") = IIf(m__TransactionTypeIDIsNull, Convert.DBNull, m_TransactionTypeID)

            ' The row is added and then accepted, so it ends up Unchanged and not Added.
            AddRowEatransaction()


            ' End of the while-statement
            iIndex = iIndex + 1
            ' A False result from Read ends the loop.
            cmeaTransactionSelect2.HasMoreRows = eaTransactionSelect2.Read()
        Loop
        eaTransactionSelect2.Close()
        ' Releases the data store.
        Cleanup()

    End Sub

    ''' <summary>
    ''' Disposes the data store after every fill and count.
    ''' </summary>
    Protected Sub Cleanup()
        ' Releases the data store.
        dsDefault.Dispose()
    End Sub

    Private Sub AddRowEatransaction()

        vwAuditReportSet.eaTransaction.AddeaTransactionRow(roweaTransaction)
        ' Accepting each row means the loaded data produces no pending changes in GetChanges.
        roweaTransaction.AcceptChanges()
    End Sub

    ' FilterCondition attribute.
    Public Property Filter() As String Implements IvwAuditReportDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            ' The derived filter string is used in the SQL text on the next Fill or FillPage.
            filterCondition = Value
            filterString = QueryHelper.GetFilterString(filterCondition)
            filterStringCond = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ' Sub Init_order_Eatransaction.
    Private Sub Init_order_Eatransaction()

        ' An empty list means unordered results until OrderAttribute items are added.
        Order = New ArrayList()

    End Sub

    ''' <summary>
    ''' The enum value indexes attributeNames, so a value outside the enum range throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Resets the fetch state on every fill so that values from an earlier call are never
    ''' reused.
    ''' </summary>
    Private Sub Initialize()
        defaultResourceManager = Deklarit.Utils.ResourceManager.Instance()
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly)

        ' Reset value for table "T TM1 mapped on table "eaTransaction"".
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0

        ' Variables initialization for table "T TM1 mapped on table "eaTransaction"".
        m__AssetNoIsNull = False
        m_AssetNo = ""
        m__AssetTypeDescriptionIsNull = False
        m_AssetTypeDescription = ""
        m__AssetSerialNoIsNull = False
        m_AssetSerialNo = ""
        m__TransactionDateIsNull = False
        m_TransactionDate = Nothing
        m__TransactionTypeIDIsNull = False
        m_TransactionTypeID = 0
        m__AssetIDIsNull = False
        m_AssetID = 0
        m__AssetTypeIDIsNull = False
        m_AssetTypeID = 0

        ' Only an unset Transaction is replaced from the thread slot.
        If (Me.Transaction Is Nothing) Then
            Me.Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If

    End Sub

    ''' <summary>
    ''' Member order has to match attributeNames, because each value is used as an index into
    ''' it.
    ''' </summary>
    Public Enum Attribute
        AssetNo

        AssetTypeDescription

        AssetSerialNo

        TransactionDate

        TransactionTypeID
    End Enum

End Class
