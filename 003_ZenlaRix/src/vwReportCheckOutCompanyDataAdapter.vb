' Reads check-out transactions from SQL Server for a report, either filling a typed dataset or
' returning a live data reader. The adapter's Fill and FillPage overloads all lead to
' executePrivate. It builds a SELECT that joins eaTransaction, eaAsset and eaTransactionTypes
' under fixed conditions: asset checked out, assigned type containing Customer, and type number
' '3'. An optional Filter prefix and an ORDER BY built from the Order list are added to that
' query. A page that starts after row zero first runs a COUNT query and then nests TOP subqueries
' to skip rows. The reader class builds the same query in Open and relies on Close or Dispose to
' release the reader, connection and data store.
Option Explicit On 
Option Strict On
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Collections
Imports System.Data
Imports System.Globalization

''' <summary>
''' Read-only IDataAdapter that fills the eaTransaction table of vwReportCheckOutCompanyDataSet. The
''' filter, order list, parameter array, current row and column values all live in instance fields,
''' so two fills running at once on one instance would share them.
''' </summary>
Public Class vwReportCheckOutCompanyDataAdapter
    Implements System.Data.IDataAdapter, IvwReportCheckOutCompanyDataAdapter
    Private vwReportCheckOutCompanySet As vwReportCheckOutCompanyDataSet
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' One-element parameter array holding strName. GetFillParameters creates it on first use, and
    ''' the Fill and FillPage overloads that take no name read the value back from it.
    ''' </summary>
    Private fillDataParameters() As System.Data.Common.DbParameter
    Private roweaTransaction As vwReportCheckOutCompanyDataSet.eaTransactionRow
    Private m_RecordCount As Integer
    Private m_TopRowCount As Integer
    Private m_ContactID As Long
    Private m_AssetID As Long
    Private m_TransactionTypeID As Long
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    ''' <summary>
    ''' Each column value read in executePrivate has a paired IsNull flag that the Db getter sets.
    ''' The flag decides whether DBNull or the value is stored in the row.
    ''' </summary>
    Private m_TransactionDate As Date
    Private m__TransactionDateIsNull As Boolean
    Private m__TransactionCommentsIsNull As Boolean
    Private m__ContactIDIsNull As Boolean
    Private m__AssetIDIsNull As Boolean
    Private m__TransactionTypeIDIsNull As Boolean
    Private m__TransactionAssignedTypeIsNull As Boolean
    Private m__TransactionTypeNoIsNull As Boolean
    Private m__AssetIsCheckedOutIsNull As Boolean
    Private m_AssetIsCheckedOut As Boolean
    ''' <summary>
    ''' Copy of the name passed to Fill or FillPage, reused by executePrivate when it counts rows to
    ''' size a page.
    ''' </summary>
    Private AV8strName As String
    Private m_TransactionComments As String
    Private m_TransactionAssignedType As String
    Private m_TransactionTypeNo As String
    ''' <summary>
    ''' Created once per instance with the SQL Server 2005 handler and the configured connection
    ''' string. Cleanup disposes it at the end of every fill and count.
    ''' </summary>
    Private dsDefault As DataStore = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmeaTransactionSelect1 As ReadWriteCommand
    Private eaTransactionSelect1 As IDataReader
    Private cmeaTransactionSelect2 As ReadWriteCommand
    Private eaTransactionSelect2 As IDataReader

    ''' <summary>
    ''' Order starts as an empty list, so both order strings are empty until Order is populated and
    ''' a Fill call rebuilds them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Init_order_Eatransaction()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
    Public Property Order() As ArrayList
        Get
            Order = orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' One sort key. The enum value selects the column text from attributeNames by position, so the
    ''' enum and that array must stay in the same order.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, _
                       ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(CInt(OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(CInt(OrderAttributeName))
        End Sub
    End Class
    ''' <summary>
    ''' Example: for keys (TransactionDate ascending) and (ContactID descending), passing True gives
    ''' " ORDER BY  TM1.[TransactionDate],  TM1.[ContactID] DESC". Passing False gives " ORDER BY
    ''' TM1.[TransactionDate] DESC,  TM1.[ContactID]". An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim Order As String = ""
        Dim sep As String = ""
        If ListOrder.Count > 0 Then sep = " ORDER BY "
        For Each attr As OrderAttribute In ListOrder
            ' A key gets no DESC only when its own direction matches AscendingOrder. Passing False
            ' therefore inverts every key, which is how reverseOrderString is produced.
            If attr.OrderAttributeAscending = AscendingOrder Then
                Order &= sep & " " & attr.OrderAttributeString
            Else
                Order &= sep & " " & attr.OrderAttributeString & " DESC"
            End If
            sep = ", "
        Next
        Return Order
    End Function
    ''' <summary>
    ''' The setter discards the value, so this property always reports Passthrough.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property
    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property
    ''' <summary>
    ''' A new empty collection is returned on each call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property
    ''' <summary>
    ''' Returns the tables already in the dataset and reads no schema from the database.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim da(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(da, 0)
        Return da
    End Function
    ''' <summary>
    ''' The adapter only reads, so any attempt to save changes throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw (New InvalidOperationException())
    End Function

    ''' <summary>
    ''' The parameter is built on the first call through the SqlClient provider factory. Later calls
    ''' return the same array, so a value stored by SetFillParameters persists between calls.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim parameter As System.Data.Common.DbParameter = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
            parameter.ParameterName = "strName"
            parameter.DbType = System.Data.DbType.String
            ReDim fillDataParameters(0)
            fillDataParameters(0) = parameter
        End If
        Return fillDataParameters
    End Function
    ''' <summary>
    ''' Creates the parameter array when it is first needed and sets the value on every call.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strName As String)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = strName
    End Sub

    ''' <summary>
    ''' Resets state, gets the connection for the current transaction and records the name. It then
    ''' rebuilds both order strings so that changes to Order since construction take effect. It
    ''' reads every row by passing maxRows -1, and returns 0 whatever the number of rows added.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwReportCheckOutCompanyDataSet, ByVal strName As String) As Integer Implements IvwReportCheckOutCompanyDataAdapter.Fill
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.vwReportCheckOutCompanySet = dataSet
        SetFillParameters(strName)
        AV8strName = strName
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
            executePrivate(0, -1)
        Finally
            ' Cleanup runs even when the query throws, so the data store is disposed either way.
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Works like Fill but passes the page bounds on. startRow counts rows to skip: startRow 20
    ''' with maxRows 10 asks for rows 21 to 30 in sort order.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwReportCheckOutCompanyDataSet, ByVal strName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportCheckOutCompanyDataAdapter.FillPage
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.vwReportCheckOutCompanySet = dataSet
        SetFillParameters(strName)
        AV8strName = strName
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Stores the name as the fill parameter, so a later parameterless Fill can reuse it. The data
    ''' store is disposed once the count is returned.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strName As String) As Integer Implements IvwReportCheckOutCompanyDataAdapter.GetRecordCount
        Try
            SetFillParameters(strName)
            Return GetInternalRecordCount(strName)
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Counts rows that match only the fixed conditions; neither strName nor the Filter text
    ''' appears in the COUNT query. The result is kept in m_RecordCount, and executePrivate uses it
    ''' to size a page.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal strName As String) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim sWhereString As String = " WHERE (T2.[AssetIsCheckedOut] = 1) AND (T1.[TransactionAssignedType] like '%Customer%') AND (T3.[TransactionTypeNo] = '3')"

        scmdbuf = "SELECT COUNT(*) FROM (([eaTransaction] T1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = T1.[AssetID]) INNER JOIN [eaTransactionTypes] T3 ON T3.[TransactionTypeID] = T1.[TransactionTypeID])" & sWhereString & "  "

        cmeaTransactionSelect1 = connDefault.GetCommand(scmdbuf, False)

        cmeaTransactionSelect1.ErrorMask = cmeaTransactionSelect1.ErrorMask Or ErrorMask.Message

        eaTransactionSelect1 = cmeaTransactionSelect1.FetchData()
        ' A DBNull count is treated as zero.
        If eaTransactionSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaTransactionSelect1.GetInt32(0)
        End If
        eaTransactionSelect1.Close()

        Return m_RecordCount

    End Function
    ''' <summary>
    ''' A typed dataset goes straight to the typed overload. Any other DataSet gets a fresh typed
    ''' set that is filled and then merged into it, which is how its tables receive the
    ''' eaTransaction rows.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwReportCheckOutCompanyDataAdapter.Fill
        Me.vwReportCheckOutCompanySet = TryCast(dataSet, vwReportCheckOutCompanyDataSet)
        If (Not Me.vwReportCheckOutCompanySet Is Nothing) Then
            Return Fill(Me.vwReportCheckOutCompanySet)
        Else
            Me.vwReportCheckOutCompanySet = New vwReportCheckOutCompanyDataSet
            Fill(Me.vwReportCheckOutCompanySet)
            dataSet.Merge(Me.vwReportCheckOutCompanySet)
            Return 0
        End If
    End Function

    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportCheckOutCompanyDataAdapter.FillPage
        Me.vwReportCheckOutCompanySet = TryCast(dataSet, vwReportCheckOutCompanyDataSet)
        If (Not Me.vwReportCheckOutCompanySet Is Nothing) Then
            Return FillPage(Me.vwReportCheckOutCompanySet, startRow, maxRows)
        Else
            Me.vwReportCheckOutCompanySet = New vwReportCheckOutCompanyDataSet
            FillPage(Me.vwReportCheckOutCompanySet, startRow, maxRows)
            dataSet.Merge(Me.vwReportCheckOutCompanySet)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Uses the name stored by an earlier call that set the fill parameters, such as GetRecordCount
    ''' or a Fill that takes a name. It throws ArgumentException when the parameter array was never
    ''' created.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwReportCheckOutCompanyDataSet) As Integer Implements IvwReportCheckOutCompanyDataAdapter.Fill

        If (Not Me.fillDataParameters Is Nothing) Then
            Me.Fill(dataSet, fillDataParameters(0).Value.ToString())
        Else
            Throw (New ArgumentException())
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Paged counterpart of the parameterless typed Fill. It needs the same stored name and throws
    ''' ArgumentException without one.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwReportCheckOutCompanyDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportCheckOutCompanyDataAdapter.FillPage

        If (Not Me.fillDataParameters Is Nothing) Then
            Me.FillPage(dataSet, fillDataParameters(0).Value.ToString(), startRow, maxRows)
        Else
            Throw (New ArgumentException())
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Chooses one of three SELECT forms from startRow and maxRows, runs it and appends each row to
    ''' the dataset. maxRows -1 reads everything. maxRows of zero or more with startRow 0 uses a
    ''' plain TOP. Any other case nests TOP subqueries to skip startRow rows.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' filterString sits straight after WHERE and before the fixed conditions. It must
        ' therefore be empty or end in text that joins onto them.
        m_WhereString = " WHERE " & filterString & "  (T2.[AssetIsCheckedOut] = 1) AND (TM1.[TransactionAssignedType] like '%Customer%') AND (T3.[TransactionTypeNo] = '3')"

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[TransactionID], TM1.[TransactionDate], TM1.[TransactionComments], TM1.[ContactID], TM1.[AssetID], TM1.[TransactionTypeID], TM1.[TransactionAssignedType], T3.[TransactionTypeNo], T2.[AssetIsCheckedOut] FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaTransactionTypes] T3 ON T3.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & Me.orderString
            Else

                ' m_WhereString was just set to text that starts with WHERE, so it never trims to
                ' empty, and sWhereSep becomes AND.
                If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then sWhereSep = " WHERE " Else sWhereSep = " AND "
                Dim iRowCount As Integer = GetInternalRecordCount(AV8strName)

                ' Size of the requested page that actually exists. With 25 matching rows, startRow
                ' 20 and maxRows 10: 25 >= 30 fails, 25 >= 20 holds, so the result is 5. With
                ' startRow 30 the result is 0.
                m_TopRowCount = CInt(IIf(iRowCount >= startRow + maxRows, maxRows, IIf(iRowCount >= startRow, iRowCount - startRow, 0)))

                ' When the page is empty, no query runs and the dataset is left unchanged.
                If m_TopRowCount = 0 Then
                    Exit Sub
                End If

                ' The innermost TOP startRow subquery picks the first startRow IDs in sort order.
                ' The middle query takes the next maxRows IDs that are not among them. The outer
                ' query returns those IDs' full rows, sorted again. The middle TOP uses maxRows,
                ' not m_TopRowCount.
                scmdbuf = "SELECT TM1.[TransactionID], TM1.[TransactionDate], TM1.[TransactionComments], TM1.[ContactID], TM1.[AssetID], TM1.[TransactionTypeID], TM1.[TransactionAssignedType], T3.[TransactionTypeNo], T2.[AssetIsCheckedOut] FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaTransactionTypes] T3 ON T3.[TransactionTypeID] = TM1.[TransactionTypeID]) WHERE TM1.[TransactionID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[TransactionID]  FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaTransactionTypes] T3 ON T3.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & sWhereSep & "TM1.[TransactionID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[TransactionID]  FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaTransactionTypes] T3 ON T3.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & Me.orderString & ")" & Me.orderString & ")" & Me.orderString
            End If
        Else
            scmdbuf = "SELECT TM1.[TransactionID], TM1.[TransactionDate], TM1.[TransactionComments], TM1.[ContactID], TM1.[AssetID], TM1.[TransactionTypeID], TM1.[TransactionAssignedType], T3.[TransactionTypeNo], T2.[AssetIsCheckedOut] FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaTransactionTypes] T3 ON T3.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & Me.orderString & " "
        End If

        cmeaTransactionSelect2 = connDefault.GetCommand(scmdbuf, False)

        cmeaTransactionSelect2.ErrorMask = cmeaTransactionSelect2.ErrorMask Or ErrorMask.Message

        eaTransactionSelect2 = cmeaTransactionSelect2.FetchData()

        Dim _row As Integer
        _row = 0
        ' _row never equals -1, so with maxRows -1 the loop runs until the reader has no more
        ' rows; otherwise it stops after maxRows rows.
        Do While cmeaTransactionSelect2.HasMoreRows AndAlso _row <> maxRows

            m_TransactionDate = dsDefault.Db.GetDateTime(eaTransactionSelect2, 1, m__TransactionDateIsNull)

            m_TransactionComments = dsDefault.Db.GetString(eaTransactionSelect2, 2, m__TransactionCommentsIsNull)

            m_ContactID = dsDefault.Db.GetInt64(eaTransactionSelect2, 3, m__ContactIDIsNull)

            m_AssetID = dsDefault.Db.GetInt64(eaTransactionSelect2, 4, m__AssetIDIsNull)

            m_TransactionTypeID = dsDefault.Db.GetInt64(eaTransactionSelect2, 5, m__TransactionTypeIDIsNull)

            m_TransactionAssignedType = dsDefault.Db.GetString(eaTransactionSelect2, 6, m__TransactionAssignedTypeIsNull)

            m_TransactionTypeNo = dsDefault.Db.GetString(eaTransactionSelect2, 7, m__TransactionTypeNoIsNull)

            m_AssetIsCheckedOut = dsDefault.Db.GetBoolean(eaTransactionSelect2, 8, m__AssetIsCheckedOutIsNull)

            m_AssetIsCheckedOut = dsDefault.Db.GetBoolean(eaTransactionSelect2, 8, m__AssetIsCheckedOutIsNull)

            m_TransactionTypeNo = dsDefault.Db.GetString(eaTransactionSelect2, 7, m__TransactionTypeNoIsNull)

            ' Only the date, comments and contact ID are copied into the new row; the other values
            ' read above stay in fields. IIf evaluates both branches, and the null flag chooses
            ' whether DBNull is stored.
            roweaTransaction = vwReportCheckOutCompanySet.eaTransaction.NeweaTransactionRow()
            roweaTransaction.Item("TransactionDate") = IIf(m__TransactionDateIsNull, System.Convert.DBNull, m_TransactionDate)
            roweaTransaction.Item("TransactionComments") = IIf(m__TransactionCommentsIsNull, System.Convert.DBNull, m_TransactionComments)
            roweaTransaction.Item("ContactID") = IIf(m__ContactIDIsNull, System.Convert.DBNull, m_ContactID)
            AddRowEatransaction()

            _row = _row + 1
            ' Advances the reader and records whether another row exists, for the loop test.
            cmeaTransactionSelect2.HasMoreRows = eaTransactionSelect2.Read()
        Loop
        eaTransactionSelect2.Close()
        Cleanup()
    End Sub
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' AcceptChanges marks the added row Unchanged, so the filled dataset holds no pending changes.
    ''' </summary>
    Private Sub AddRowEatransaction()
        vwReportCheckOutCompanySet.eaTransaction.AddeaTransactionRow(roweaTransaction)
        roweaTransaction.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Setting the filter stores the raw condition together with the text
    ''' QueryHelper.AddFilterString derives from it. That derived text is what the WHERE clause
    ''' receives.
    ''' </summary>
    Public Property Filter() As String Implements IvwReportCheckOutCompanyDataAdapter.Filter
        Get
            Filter = filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    ''' <summary>
    ''' Values index attributeNames: 0 is the date, 1 the comments and 2 the contact ID.
    ''' </summary>
    Public Enum Attribute
        TransactionDate
        TransactionComments
        ContactID
    End Enum
    Private Shared attributeNames() As String = {"TM1.[TransactionDate]", "TM1.[TransactionComments]", "TM1.[ContactID]"}
    Private Sub Init_order_Eatransaction()
        Order = New ArrayList
    End Sub
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function
    ''' <summary>
    ''' Resets every per-fill field, including AV8strName, which callers set again afterwards. When
    ''' no transaction is assigned, it takes one from the thread's named data slot. That transaction
    ''' then stays on the instance for later fills.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = DeklarIT.Utils.ResourceManager.Instance
        resourceManagerTables = New Resources.ResourceManager("Tables", Reflection.Assembly.GetExecutingAssembly)
        AV8strName = ""
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__TransactionDateIsNull = False
        m_TransactionDate = Nothing
        m__TransactionCommentsIsNull = False
        m_TransactionComments = ""
        m__ContactIDIsNull = False
        m_ContactID = 0
        m__AssetIDIsNull = False
        m_AssetID = 0
        m__TransactionTypeIDIsNull = False
        m_TransactionTypeID = 0
        m__TransactionAssignedTypeIsNull = False
        m_TransactionAssignedType = ""
        m__TransactionTypeNoIsNull = False
        m_TransactionTypeNo = ""
        m__AssetIsCheckedOutIsNull = False
        m_AssetIsCheckedOut = False
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
End Class
''' <summary>
''' Streams the report query as a live IDataReader instead of filling a dataset. The order of calls
''' is: set Filter and Order, call Open, read, then call Close or Dispose. Close or Dispose closes
''' the reader and the connection and disposes the data store.
''' </summary>
Public Class vwReportCheckOutCompanyDataReader
    Implements System.IDisposable
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
    Private m_Closed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmeaTransactionSelect3 As ReadWriteCommand
    Private eaTransactionSelect3 As IDataReader

    Public Sub New()
        MyBase.New()
        Init_order_Eatransaction()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
    ''' <summary>
    ''' Creates a fresh data store on each Open and rebuilds the order strings from the current
    ''' Order list.
    ''' </summary>
    Private Sub init_reader()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
    ''' <summary>
    ''' strName does not appear in the query text. The reader is returned directly; the caller reads
    ''' from it and releases it through this object's Close or Dispose.
    ''' </summary>
    Public Function Open(ByVal strName As String) As System.Data.IDataReader
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        m_WhereString = " WHERE " & filterString & "  (T2.[AssetIsCheckedOut] = 1) AND (TM1.[TransactionAssignedType] like '%Customer%') AND (T3.[TransactionTypeNo] = '3')"

        scmdbuf = "SELECT TM1.[TransactionID], TM1.[TransactionDate], TM1.[TransactionComments], TM1.[ContactID], TM1.[AssetID], TM1.[TransactionTypeID], TM1.[TransactionAssignedType], T3.[TransactionTypeNo], T2.[AssetIsCheckedOut] FROM (([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaTransactionTypes] T3 ON T3.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & " " & Me.orderString & "  "

        cmeaTransactionSelect3 = connDefault.GetCommand(scmdbuf, False)

        cmeaTransactionSelect3.ErrorMask = cmeaTransactionSelect3.ErrorMask Or ErrorMask.Message

        ' Without a transaction, the configured reader behavior is used; inside a transaction,
        ' Default is used. IIf returns Object, so the value is converted back to CommandBehavior.
        eaTransactionSelect3 = cmeaTransactionSelect3.ExecuteReader(CType(CInt(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default)), CommandBehavior))
        Return eaTransactionSelect3
    End Function
    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' m_Disposed makes repeated Close or Dispose calls do nothing. Dispose closes the reader
        ' that Open created, so Open must have run first.
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Finally blocks still close the connection and dispose the store when
            ' closing the reader throws.
            Try
                eaTransactionSelect3.Close()
            Finally
                Try
                    connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub
    Public Sub Close()
        Dispose()
    End Sub
    Public Property Order() As ArrayList
        Get
            Order = orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, _
                       ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(CInt(OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(CInt(OrderAttributeName))
        End Sub
    End Class
    ''' <summary>
    ''' Builds the order text the same way as the adapter's version; passing False inverts each
    ''' key's direction.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim Order As String = ""
        Dim sep As String = ""
        If ListOrder.Count > 0 Then sep = " ORDER BY "
        For Each attr As OrderAttribute In ListOrder
            If attr.OrderAttributeAscending = AscendingOrder Then
                Order &= sep & " " & attr.OrderAttributeString
            Else
                Order &= sep & " " & attr.OrderAttributeString & " DESC"
            End If
            sep = ", "
        Next
        Return Order
    End Function
    Public Property Filter() As String
        Get
            Filter = filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    Public Enum Attribute
        TransactionDate
        TransactionComments
        ContactID
    End Enum
    ''' <summary>
    ''' Must stay in the same order as the Attribute enum, because OrderAttribute indexes it by enum
    ''' value.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[TransactionDate]", "TM1.[TransactionComments]", "TM1.[ContactID]"}
    Private Sub Init_order_Eatransaction()
        Order = New ArrayList
    End Sub
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Takes the transaction from the thread's named data slot only when none is assigned.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub

End Class
