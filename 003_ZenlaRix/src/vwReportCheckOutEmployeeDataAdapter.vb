' Reads a report of asset check-out transactions into a typed dataset: rows of eaTransaction
' joined to asset, asset type and transaction type, limited to checked-out assets whose assigned
' type contains "Employee" and whose transaction type number is '3'. The DataSet overloads of Fill
' and FillPage cast or create a vwReportCheckOutEmployeeDataSet and pass it to the typed
' overloads. Those call Initialize, open a connection through the DataStore, rebuild the ORDER BY
' text from Order, and run executePrivate, which builds the SQL, reads each record and appends it
' to the eaTransaction table. Filter and Order are state the caller sets beforehand, and both are
' read only when the SQL is built. Transaction, if unset, is taken from a thread data slot during
' Initialize.
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Threading
Imports System.Resources
Imports Deklarit.Utils
''' <summary>
''' Implements IDataAdapter for reading only: the mapping and schema members return fixed values and
''' Update throws.
''' </summary>
Public Class vwReportCheckOutEmployeeDataAdapter
    Implements System.Data.IDataAdapter
    Implements IvwReportCheckOutEmployeeDataAdapter

    ''' <summary>
    ''' Typed dataset the current fill writes into; each Fill or FillPage replaces it.
    ''' </summary>
    Private vwReportCheckOutEmployeeSet As vwReportCheckOutEmployeeDataSet

    ''' <summary>
    ''' Handed to GetReadWriteConnection; when it is Nothing, Initialize tries to take one from the
    ''' thread's transaction slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    Dim filterCondition As String
    ''' <summary>
    ''' Processed form of Filter, placed directly after " WHERE " and ahead of the fixed report
    ''' conditions in executePrivate.
    ''' </summary>
    Dim filterString As String
    Dim filterStringCond As String
    ''' <summary>
    ''' ORDER BY clause built from Order; it is an empty string when Order has no entries, and the
    ''' queries then carry no ORDER BY.
    ''' </summary>
    Dim orderString As String
    Dim reverseOrderString As String

    ' Declaration of the order list
    Dim orderArray As ArrayList

    ' The list of parameters, which are stored in the dataset command
    Private fillDataParameters() As DbParameter

    ''' <summary>
    ''' Row being built; executePrivate creates a new one for every record read.
    ''' </summary>
    Private roweaTransaction As vwReportCheckOutEmployeeDataSet.eaTransactionRow

    ' Row attributes
    Dim m_RecordCount As Integer
    ''' <summary>
    ''' Number of rows a paged fill can still return, computed from the record count; zero ends the
    ''' fill early.
    ''' </summary>
    Dim m_TopRowCount As Integer
    Dim m_AssetID As Long
    Dim m_AssetTypeID As Long
    Dim m_TransactionTypeID As Long
    ''' <summary>
    ''' SQL text of the command currently being built or run.
    ''' </summary>
    Dim scmdbuf As String
    Dim m_WhereString As String

    ' Where Separator
    Dim sWhereSep As String

    Dim m_TransactionDate As DateTime
    Dim m_AssetDueBackDate As DateTime
    ''' <summary>
    ''' These IsNull flags go to the Db getters with each column read, and the row-building code
    ''' uses them to choose DBNull over the read value.
    ''' </summary>
    Dim m__AssetNoIsNull As Boolean
    Dim m__AssetTypeDescriptionIsNull As Boolean
    Dim m__TransactionDateIsNull As Boolean
    Dim m__AssetDueBackDateIsNull As Boolean
    Dim m__TransactionCommentsIsNull As Boolean
    Dim m__AssetIDIsNull As Boolean
    Dim m__AssetTypeIDIsNull As Boolean
    Dim m__TransactionTypeIDIsNull As Boolean
    Dim m__TransactionAssignedTypeIsNull As Boolean
    Dim m__TransactionTypeNoIsNull As Boolean
    Dim m__AssetIsCheckedOutIsNull As Boolean
    Dim m_AssetIsCheckedOut As Boolean
    Dim m_AssetNo As String
    Dim m_AssetTypeDescription As String
    Dim m_TransactionComments As String
    Dim m_TransactionAssignedType As String
    Dim m_TransactionTypeNo As String

    ' Datastore name to connect to a database.
    Dim dsDefault As Deklarit.Data.DataStore

    Dim resourceManager As System.Resources.ResourceManager

    Dim resourceManagerTables As System.Resources.ResourceManager

    ' Connections
    Dim connDefault As ReadWriteConnection

    ' Commands
    Dim cmeaTransactionSelect1 As ReadWriteCommand
    Dim eaTransactionSelect1 As IDataReader

    Dim cmeaTransactionSelect2 As ReadWriteCommand
    Dim eaTransactionSelect2 As IDataReader

    ''' <summary>
    ''' Indexed by the Attribute enum value, so the order here must match the enum (AssetNo = 0
    ''' through TransactionComments = 4); the aliases T2, T3 and TM1 are the ones the main SELECT
    ''' uses.
    ''' </summary>
    Private Shared attributeNames() As String = {"T2.[AssetNo]", "T3.[AssetTypeDescription]", "TM1.[TransactionDate]", "T2.[AssetDueBackDate]", "TM1.[TransactionComments]"}

    ' Constructor.
    Public Sub New()
        ' The DataStore uses the SQL Server 2005 handler, the connection string from Configuration
        ' and the shared transaction slot name.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Order starts as an empty list, so both order strings start as empty text.
        Init_order_Eatransaction()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    ' Current Transaction
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property

    ' Property for the list of attributes to order by.
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: Order = [AssetNo ascending, TransactionDate descending] with AscendingOrder True
    ''' gives " ORDER BY  T2.[AssetNo],  TM1.[TransactionDate] DESC"; with False every direction
    ''' flips. An empty list yields "", and the list must hold only OrderAttribute items.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim s As String = ""
        Dim Separator As String = ""
        Dim ol As OrderAttribute
        If ListOrder.Count > 0 Then
            Separator = " ORDER BY "
        End If
        For Each ol In ListOrder
            If ol.OrderAttributeAscending = AscendingOrder Then
                s &= Separator & " " & ol.OrderAttributeString
            Else
                s &= Separator & " " & ol.OrderAttributeString & " DESC"
            End If
            Separator = ", "
        Next
        Return s
    End Function

    ''' <summary>Get the setting of what action to take when encountering 
    ''' missing mapping for a source table or source column.</summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' Fixed value; the setter below discards what it is given.
            Return MissingMappingAction.Passthrough
        End Get
        Set(ByVal value As MissingMappingAction)
        End Set
    End Property

    ''' <summary>Get the setting of what action to take when encountering 
    ''' missing DataSet objects.</summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>Get the collection for table mapping</summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection on every call; no table mapping takes part in the fills.
            Return New DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Hands back the tables already in the dataset without reading any schema from the database;
    ''' schemaType is ignored.
    ''' </summary>
    Public Overloads Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)

        Return tables
    End Function

    Public Overloads Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

    ''' <summary>The list of command parameters.</summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' Built lazily as an empty array because the report query takes no parameters.
        If fillDataParameters Is Nothing Then
            Dim df As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim pra() As DbParameter = {}
            fillDataParameters = pra
        End If
        Return fillDataParameters
    End Function


    ''' <summary>
    ''' A typed dataset is filled directly and the added row count is returned. Any other DataSet
    ''' gets a fresh typed set filled and merged into it, and that path returns 0, not the row
    ''' count.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwReportCheckOutEmployeeDataAdapter.Fill
        vwReportCheckOutEmployeeSet = TryCast(dataSet, vwReportCheckOutEmployeeDataSet)
        If Not (vwReportCheckOutEmployeeSet Is Nothing) Then
            Return Me.Fill(vwReportCheckOutEmployeeSet)
        Else
            vwReportCheckOutEmployeeSet = New vwReportCheckOutEmployeeDataSet()
            Me.Fill(vwReportCheckOutEmployeeSet)
            dataSet.Merge(vwReportCheckOutEmployeeSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same dispatch as Fill, with paging arguments; the merge path also returns 0.
    ''' </summary>
    Public Overloads Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportCheckOutEmployeeDataAdapter.FillPage
        vwReportCheckOutEmployeeSet = TryCast(dataSet, vwReportCheckOutEmployeeDataSet)
        If Not (vwReportCheckOutEmployeeSet Is Nothing) Then
            Return Me.FillPage(vwReportCheckOutEmployeeSet, startRow, maxRows)
        Else
            vwReportCheckOutEmployeeSet = New vwReportCheckOutEmployeeDataSet()
            Me.FillPage(vwReportCheckOutEmployeeSet, startRow, maxRows)
            dataSet.Merge(vwReportCheckOutEmployeeSet)
            Return 0
        End If
    End Function


    Public Overloads Overridable Function Fill(ByVal dataSet As vwReportCheckOutEmployeeDataSet) As Integer Implements IvwReportCheckOutEmployeeDataAdapter.Fill
        ' Initialize must run before the connection is obtained, because it may pick up the
        ' transaction from the thread slot.
        Initialize()
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.vwReportCheckOutEmployeeSet = dataSet
        Me.roweaTransaction = vwReportCheckOutEmployeeSet.eaTransaction.NeweaTransactionRow()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Dim rowsBefore As Integer = Me.vwReportCheckOutEmployeeSet.eaTransaction.Rows.Count
        Try
            ' startRow 0 and maxRows -1 select the unpaged branch, and the read loop's iCount
            ' never reaches -1, so every matching row is read.
            Me.executePrivate(0, -1)
        Finally
            ' Runs even when the query throws, so the DataStore is disposed on every exit.
            Cleanup()
        End Try
        ' Returns only the rows this call added, as the table may already hold rows.
        Return Me.vwReportCheckOutEmployeeSet.eaTransaction.Rows.Count - rowsBefore
    End Function

    Public Overloads Overridable Function FillPage(ByVal dataSet As vwReportCheckOutEmployeeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportCheckOutEmployeeDataAdapter.FillPage
        Initialize()
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.vwReportCheckOutEmployeeSet = dataSet
        Me.roweaTransaction = vwReportCheckOutEmployeeSet.eaTransaction.NeweaTransactionRow()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Dim rowsBefore As Integer = Me.vwReportCheckOutEmployeeSet.eaTransaction.Rows.Count
        Try
            ' For example, startRow 20 and maxRows 10 ask for the 21st to 30th matching rows in
            ' Order's sequence.
            Me.executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return Me.vwReportCheckOutEmployeeSet.eaTransaction.Rows.Count - rowsBefore
    End Function

    Public Overloads Overridable Function GetRecordCount() As Integer Implements IvwReportCheckOutEmployeeDataAdapter.GetRecordCount
        Try
            ' Cleanup runs after the count even if it throws.
            Return Me.GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' The count applies only the fixed report conditions; the Filter text is not included
        ' here.
        Dim cmdWhere As String = " WHERE (T2.[AssetIsCheckedOut] = 1) AND (T1.[TransactionAssignedType] like '%Employee%') AND (T4.[TransactionTypeNo] = '3')"
        scmdbuf = "SELECT COUNT(*) FROM ((([eaTransaction] T1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = T1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = T1.[TransactionTypeID])" & cmdWhere & "  "

        Me.cmeaTransactionSelect1 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        Me.cmeaTransactionSelect1.ErrorMask = Me.cmeaTransactionSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        Me.eaTransactionSelect1 = Me.cmeaTransactionSelect1.FetchData()
        ' A NULL count is treated as zero.
        If Me.eaTransactionSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = Me.eaTransactionSelect1.GetInt32(0)
        End If
        Me.eaTransactionSelect1.Close()
        Return m_RecordCount
    End Function

    'Fill the dataset with the information from database
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim compareResult As Integer
        ' The fixed conditions follow the filter text, so the WHERE clause is never empty.
        m_WhereString = " WHERE " & Me.filterString &
        "  (T2.[AssetIsCheckedOut] = 1) AND (TM1.[TransactionAssignedType] like '%Employee%') AND (T4.[TransactionTypeNo] = '3')"


        ' maxRows below zero reads everything; maxRows with startRow 0 uses a plain TOP; otherwise
        ' a nested TOP / NOT IN query skips the first startRow rows.
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[TransactionID], T2.[AssetNo], T3.[AssetTypeDescription], TM1.[TransactionDate], T2.[AssetDueBackDate], TM1.[TransactionComments], TM1.[AssetID], T2.[AssetTypeID], TM1.[TransactionTypeID], TM1.[TransactionAssignedType], T4.[TransactionTypeNo], T2.[AssetIsCheckedOut] FROM ((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & orderString & ""
            Else
                ' m_WhereString always holds " WHERE " plus conditions here, so the comparison is
                ' nonzero and sWhereSep becomes " AND ".
                compareResult = String.Compare(m_WhereString.TrimEnd(" "), "".TrimEnd(" "), False, System.Globalization.CultureInfo.CurrentCulture)
                If compareResult = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If

                Dim recCount As Integer
                recCount = GetInternalRecordCount()
                ' Worked numbers: recCount 25, startRow 20, maxRows 10 gives 25 >= 30 false, 25 >=
                ' 20 true, so 5 rows. recCount 40 gives 10, and recCount 15 gives 0, which ends
                ' the fill with no query.
                m_TopRowCount = IIf(recCount >= (startRow + maxRows), maxRows, IIf(recCount >= startRow, recCount - startRow, 0))
                If m_TopRowCount = 0 Then Exit Sub

                ' The innermost query takes the first startRow IDs in order, the middle one takes
                ' the next maxRows IDs not among them, and the outer one selects those rows
                ' ordered again. Without an Order entry, the server chooses which rows TOP keeps.
                scmdbuf = "SELECT TM1.[TransactionID], T2.[AssetNo], T3.[AssetTypeDescription], TM1.[TransactionDate], T2.[AssetDueBackDate], TM1.[TransactionComments], TM1.[AssetID], T2.[AssetTypeID], TM1.[TransactionTypeID], TM1.[TransactionAssignedType], T4.[TransactionTypeNo], T2.[AssetIsCheckedOut]" & " FROM ((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = TM1.[TransactionTypeID])" & " WHERE TM1.[TransactionID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[TransactionID] " & " FROM ((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & sWhereSep & "TM1.[TransactionID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[TransactionID] " & " FROM ((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & orderString & ")" & orderString & ")" & orderString & ""
            End If
        Else
            scmdbuf = "SELECT TM1.[TransactionID], T2.[AssetNo], T3.[AssetTypeDescription], TM1.[TransactionDate], T2.[AssetDueBackDate], TM1.[TransactionComments], TM1.[AssetID], T2.[AssetTypeID], TM1.[TransactionTypeID], TM1.[TransactionAssignedType], T4.[TransactionTypeNo], T2.[AssetIsCheckedOut] FROM ((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaAssetType] T3 ON T3.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [eaTransactionTypes] T4 ON T4.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString & orderString & " "
        End If
        Me.cmeaTransactionSelect2 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        Me.cmeaTransactionSelect2.ErrorMask = Me.cmeaTransactionSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        ' The loop reads columns before its first Read, so it depends on FetchData leaving the
        ' reader on the first row with HasMoreRows set.
        Me.eaTransactionSelect2 = Me.cmeaTransactionSelect2.FetchData()
        Dim iCount As Integer = 0

        ' Stops after maxRows rows; with maxRows -1 the count never matches, so only the end of
        ' the data stops it.
        While Me.cmeaTransactionSelect2.HasMoreRows AndAlso iCount <> maxRows


            ' Column positions follow the SELECT list: 0 is TransactionID, which is not read, then
            ' 1 AssetNo through 11 AssetIsCheckedOut.
            m_AssetNo = Me.dsDefault.Db.GetString(Me.eaTransactionSelect2, 1, m__AssetNoIsNull)
            m_AssetTypeDescription = Me.dsDefault.Db.GetString(Me.eaTransactionSelect2, 2, m__AssetTypeDescriptionIsNull)
            m_TransactionDate = Me.dsDefault.Db.GetDateTime(Me.eaTransactionSelect2, 3, m__TransactionDateIsNull)
            m_AssetDueBackDate = Me.dsDefault.Db.GetDateTime(Me.eaTransactionSelect2, 4, m__AssetDueBackDateIsNull)
            m_TransactionComments = Me.dsDefault.Db.GetString(Me.eaTransactionSelect2, 5, m__TransactionCommentsIsNull)
            m_AssetID = Me.dsDefault.Db.GetInt64(Me.eaTransactionSelect2, 6, m__AssetIDIsNull)
            m_AssetTypeID = Me.dsDefault.Db.GetInt64(Me.eaTransactionSelect2, 7, m__AssetTypeIDIsNull)
            m_TransactionTypeID = Me.dsDefault.Db.GetInt64(Me.eaTransactionSelect2, 8, m__TransactionTypeIDIsNull)
            m_TransactionAssignedType = Me.dsDefault.Db.GetString(Me.eaTransactionSelect2, 9, m__TransactionAssignedTypeIsNull)
            m_TransactionTypeNo = Me.dsDefault.Db.GetString(Me.eaTransactionSelect2, 10, m__TransactionTypeNoIsNull)
            m_AssetIsCheckedOut = Me.dsDefault.Db.GetBoolean(Me.eaTransactionSelect2, 11, m__AssetIsCheckedOutIsNull)
            m_AssetNo = Me.dsDefault.Db.GetString(Me.eaTransactionSelect2, 1, Me.m__AssetNoIsNull)
            m_AssetDueBackDate = Me.dsDefault.Db.GetDateTime(Me.eaTransactionSelect2, 4, Me.m__AssetDueBackDateIsNull)
            m_AssetTypeID = Me.dsDefault.Db.GetInt64(Me.eaTransactionSelect2, 7, Me.m__AssetTypeIDIsNull)
            m_AssetIsCheckedOut = Me.dsDefault.Db.GetBoolean(Me.eaTransactionSelect2, 11, Me.m__AssetIsCheckedOutIsNull)
            m_AssetTypeDescription = Me.dsDefault.Db.GetString(Me.eaTransactionSelect2, 2, Me.m__AssetTypeDescriptionIsNull)
            m_TransactionTypeNo = Me.dsDefault.Db.GetString(Me.eaTransactionSelect2, 10, Me.m__TransactionTypeNoIsNull)


            ' Only the five report columns are copied into the row; the IDs and filter columns are
            ' read but not stored.
            Me.roweaTransaction = vwReportCheckOutEmployeeSet.eaTransaction.NeweaTransactionRow()
            ' DBNull is stored when the column was NULL; otherwise the read value is stored.
            Me.roweaTransaction.Item("AssetNo") = IIf(m__AssetNoIsNull, Convert.DBNull, m_AssetNo)

            Me.roweaTransaction.Item("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, Convert.DBNull, m_AssetTypeDescription)

            Me.roweaTransaction.Item("TransactionDate") = IIf(m__TransactionDateIsNull, Convert.DBNull, m_TransactionDate)

            Me.roweaTransaction.Item("AssetDueBackDate") = IIf(m__AssetDueBackDateIsNull, Convert.DBNull, m_AssetDueBackDate)

            Me.roweaTransaction.Item("TransactionComments") = IIf(m__TransactionCommentsIsNull, Convert.DBNull, m_TransactionComments)

            Me.AddRowEatransaction()
            iCount = iCount + 1
            ' HasMoreRows takes the result of Read, which ends the loop after the last row.
            Me.cmeaTransactionSelect2.HasMoreRows = Me.eaTransactionSelect2.Read()

        End While
        Me.eaTransactionSelect2.Close()
        Cleanup()
    End Sub

    Protected Sub Cleanup()
        Me.dsDefault.Dispose()
    End Sub

    Private Sub AddRowEatransaction()
        vwReportCheckOutEmployeeSet.eaTransaction.AddeaTransactionRow(roweaTransaction)
        ' Accepting changes leaves the added rows Unchanged rather than Added in the dataset.
        Me.roweaTransaction.AcceptChanges()
    End Sub

#Region " Order Filter support "


    ' Property for the conditions.
    Public Property Filter() As String Implements IvwReportCheckOutEmployeeDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The raw text is kept for the getter, and the QueryHelper form is what executePrivate
            ' inserts into the SQL.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Eatransaction()
        Me.Order = New ArrayList
    End Sub


    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' An integer outside 0 to 4 cast to Attribute throws IndexOutOfRangeException.
        Return attributeNames(attribute)
    End Function


#End Region


    '  Class containing order attributes.
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The column expression is resolved once, when the entry is created.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            ' Without a direction, the entry sorts ascending.
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class


    ' List of all attributes in the result query
    Public Enum Attribute
        ''' <summary>
        ''' Members are numbered 0 to 4 in the same order as attributeNames.
        ''' </summary>
        AssetNo
        AssetTypeDescription
        TransactionDate
        AssetDueBackDate
        TransactionComments
    End Enum


    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        ' Resets the per-fill state so values from an earlier fill don't carry into the next one.
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__AssetNoIsNull = False
        m_AssetNo = ""
        m__AssetTypeDescriptionIsNull = False
        m_AssetTypeDescription = ""
        m__TransactionDateIsNull = False
        m_TransactionDate = Nothing
        m__AssetDueBackDateIsNull = False
        m_AssetDueBackDate = Nothing
        m__TransactionCommentsIsNull = False
        m_TransactionComments = ""
        m__AssetIDIsNull = False
        m_AssetID = 0
        m__AssetTypeIDIsNull = False
        m_AssetTypeID = 0
        m__TransactionTypeIDIsNull = False
        m_TransactionTypeID = 0
        m__TransactionAssignedTypeIsNull = False
        m_TransactionAssignedType = ""
        m__TransactionTypeNoIsNull = False
        m_TransactionTypeNo = ""
        m__AssetIsCheckedOutIsNull = False
        m_AssetIsCheckedOut = False

        ' The thread slot is read only while no transaction is set; once one is set, later fills
        ' keep using it.
        If Me.Transaction Is Nothing Then
            Me.Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub


End Class
