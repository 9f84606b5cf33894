' Reads rows from the xAttachmentType table whose description contains a search text, either into
' a typed DataSet or as a live data reader. The adapter class builds the SELECT from three parts:
' a fixed description condition, an optional caller filter, and an ORDER BY built from a list of
' OrderAttribute items. It can fill every matching row or one page of rows, counting the matches
' first when a page does not start at row zero. The reader class builds the same unpaged query and
' hands back the open IDataReader, which stays open until the reader is disposed. Both classes
' pick up an ambient transaction from a named thread data slot when no transaction has been set on
' them.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text
Imports System.Threading


''' <summary>
''' Read-only adapter that fills the xAttachmentType table of a vwContactAttachmentTypeDataSet. The
''' connection, the command text and the search value live in fields, so one instance should not run
''' two fills at the same time.
''' </summary>
Public Class vwContactAttachmentTypeDataAdapter
    Implements IDataAdapter
    Implements IvwContactAttachmentTypeDataAdapter
    ''' <summary>
    ''' Target set for the current fill; rows built in executePrivate are added to its
    ''' xAttachmentType table.
    ''' </summary>
    Private vwContactAttachmentTypeSet As vwContactAttachmentTypeDataSet

    ''' <summary>
    ''' daTransactionFromSlot records whether daCurrentTransaction came from the thread slot rather
    ''' than from the Transaction setter, so Initialize knows whether to look it up again.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    Private daTransactionFromSlot As Boolean

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private fillDataParameters() As DbParameter
    Private rowxAttachmentType As vwContactAttachmentTypeDataSet.xAttachmentTypeRow
    Private m_RecordCount As Integer
    Private m_TopRowCount As Integer
    Private m_AttachmentTypeID As Int64
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    Private m__AttachmentTypeIDIsNull As Boolean
    Private m__AttachmentTypeDescriptionIsNull As Boolean
    ''' <summary>
    ''' Holds the caller's search text from Fill or FillPage until executePrivate and the page count
    ''' read it.
    ''' </summary>
    Private AV8strAtta As String
    Private lV8strAtta As String
    Private m_AttachmentTypeDescription As String
    ''' <summary>
    ''' Created once in the constructor and disposed by Cleanup after every fill and count.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmxAttachmentTypeSelect1 As ReadWriteCommand
    Private xAttachmentTypeSelect1 As System.Data.IDataReader
    Private cmxAttachmentTypeSelect2 As ReadWriteCommand
    Private xAttachmentTypeSelect2 As System.Data.IDataReader

#Region "Constructors"
    ''' <summary>
    ''' Starts with an empty sort order, so both order strings are empty until Order is filled and a
    ''' fill recomputes them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Xattachmenttype()
        orderString = GetOrderString(Order, true)
        reverseOrderString = GetOrderString(Order, false)
    End Sub

#End Region
#Region "Properties"
    ''' <summary>
    ''' Setting a transaction here marks it as caller-owned, so Initialize keeps it instead of
    ''' replacing it with the thread-slot transaction.
    ''' </summary>
    Public Property Transaction() As IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(Value As IDbTransaction)
            daCurrentTransaction = Value
            daTransactionFromSlot = False
        End Set
    End Property

    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Joins the OrderAttribute items into an ORDER BY clause and returns "" for an empty list.
    ''' AscendingOrder selects which items keep their plain direction: for [ID ascending,
    ''' Description descending], True yields " ORDER BY  TM1.[AttachmentTypeID],
    ''' TM1.[AttachmentTypeDescription] DESC". False flips every item, yielding "...
    ''' TM1.[AttachmentTypeID] DESC,  TM1.[AttachmentTypeDescription]".
    ''' </summary>
    Public Shared Function GetOrderString(ListOrder As ArrayList, AscendingOrder As Boolean) As String
        Dim orderItem As OrderAttribute
        Dim orderString = ""
        Dim sep As String = ""
        If ListOrder.Count > 0 Then
            sep = " ORDER BY "
        End If
        For Each orderItem In ListOrder
            If orderItem.OrderAttributeAscending = AscendingOrder Then
                orderString &= sep & " " & orderItem.OrderAttributeString
            Else
                orderString &= sep & " " & orderItem.OrderAttributeString & " DESC"
            End If
            sep = ", "
        Next

        Return orderString
    End Function

    ''' <summary>
    ''' The getter always reports Passthrough, and the setter discards what it is given.
    ''' MissingSchemaAction below works the same way with Ignore.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return MissingMappingAction.Passthrough
        End Get
        Set(Value As MissingMappingAction)
        End Set

    End Property
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(Value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new empty collection on every call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection()
        End Get
    End Property
#End Region
#Region "Members"
    ''' <summary>
    ''' Leaves the schema untouched and just returns a copy of the set's current table list.
    ''' </summary>
    Public Overridable Function FillSchema(dataSet As DataSet, schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim table() As DataTable

        ReDim table(dataSet.Tables.Count - 1)
        dataSet.Tables.CopyTo(table, 0)

        Return table
    End Function


    ''' <summary>
    ''' The adapter only reads, so any attempt to write back throws.
    ''' </summary>
    Public Overridable Function Update(dataSet As DataSet) As Integer Implements IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

#End Region
#Region "Fill methods"

    ''' <summary>
    ''' Creates the single strAttachmentTypeDescription parameter on first use and returns the same
    ''' array afterwards. Its Value is what the parameterless Fill and FillPage overloads read back.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If Me.fillDataParameters Is Nothing Then
            Dim dbParameter1 As DbParameter = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()

            dbParameter1.ParameterName = "strAttachmentTypeDescription"
            dbParameter1.DbType = DbType.String

            Me.fillDataParameters = New DbParameter() {dbParameter1}
        End If
        Return Me.fillDataParameters
    End Function

    ''' <summary>
    ''' Stores the search text in parameter 0 so a later parameterless Fill or FillPage can reuse
    ''' it.
    ''' </summary>
    Private Sub SetFillParameters(strAttachmentTypeDescription As String)
        If Me.fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = strAttachmentTypeDescription
    End Sub

    ''' <summary>
    ''' Full fill: sets up state and the connection, remembers the search text, rebuilds both order
    ''' strings from the current Order, then reads all rows. It always returns 0, not the number of
    ''' rows read.
    ''' </summary>
    Public Overridable Function Fill(dataSet As vwContactAttachmentTypeDataSet, strAttachmentTypeDescription As String) As Integer Implements IvwContactAttachmentTypeDataAdapter.Fill
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        Me.vwContactAttachmentTypeSet = dataSet
        SetFillParameters(strAttachmentTypeDescription)
        AV8strAtta = strAttachmentTypeDescription
        orderString = GetOrderString(Order, true)
        reverseOrderString = GetOrderString(Order, false)
        Try
            ' A maxRows of -1 never equals fillCount in the read loop, so every matching row is
            ' loaded.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same as Fill, but loads at most maxRows rows starting after the first startRow matches in
    ''' the current order.
    ''' </summary>
    Public Overridable Function FillPage(dataSet As vwContactAttachmentTypeDataSet, strAttachmentTypeDescription As String, startRow As Integer, maxRows As Integer) As Integer Implements IvwContactAttachmentTypeDataAdapter.FillPage
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        Me.vwContactAttachmentTypeSet = dataSet
        SetFillParameters(strAttachmentTypeDescription)
        AV8strAtta = strAttachmentTypeDescription
        orderString = GetOrderString(Order, true)
        reverseOrderString = GetOrderString(Order, false)
        Try
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts matches without calling Initialize, so it uses whatever transaction an earlier fill
    ''' resolved.
    ''' </summary>
    Public Overridable Function GetRecordCount(strAttachmentTypeDescription As String) As Integer Implements IvwContactAttachmentTypeDataAdapter.GetRecordCount
        Try
            SetFillParameters(strAttachmentTypeDescription)
            Return GetInternalRecordCount(strAttachmentTypeDescription)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' The count uses only the description condition; the Filter text is not part of this query.
    ''' </summary>
    Private Function GetInternalRecordCount(strAttachmentTypeDescription As String) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' The pattern is built in SQL as '%' + parameter + '%', so the text may match anywhere in
        ' the description.
        Dim whereClause As String = " WHERE [AttachmentTypeDescription] like " & Chr(39) & "%" & Chr(39) & " + @strAttachmentTypeDescription + " & Chr(39) & "%" & Chr(39) & ""

        scmdbuf = "SELECT COUNT(*) FROM [xAttachmentType]" & whereClause & "  "

        cmxAttachmentTypeSelect1 = connDefault.GetCommand(scmdbuf, False)
        If cmxAttachmentTypeSelect1.IDbCommand.Parameters.Count = 0 Then
            cmxAttachmentTypeSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAttachmentTypeDescription", DbType.String, 50))
        End If
        ' Trailing spaces are trimmed and the value is padded with '%' to 50 characters, the
        ' parameter's size. For example, "abc" becomes "abc" followed by 47 '%' characters.
        lV8strAtta = StringUtil.PadRight(StringUtil.RTrim(strAttachmentTypeDescription), 50, "%")
        cmxAttachmentTypeSelect1.SetParameter(0, lV8strAtta)
        cmxAttachmentTypeSelect1.ErrorMask = cmxAttachmentTypeSelect1.ErrorMask Or ErrorMask.NotFound
        xAttachmentTypeSelect1 = cmxAttachmentTypeSelect1.FetchData()
        ' A NULL first column is treated as a count of zero.
        If xAttachmentTypeSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = xAttachmentTypeSelect1.GetInt32(0)
        End If
        xAttachmentTypeSelect1.Close()
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' When the set is not the typed set, a new typed set is filled and merged into it. The lookup
    ''' reuses the search text stored in the fill parameters, so SetFillParameters must have run
    ''' earlier or an ArgumentException is thrown.
    ''' </summary>
    Public Overridable Function Fill(dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IvwContactAttachmentTypeDataAdapter.Fill
        Me.vwContactAttachmentTypeSet = TryCast(dataSet, vwContactAttachmentTypeDataSet)

        If Not (Me.vwContactAttachmentTypeSet Is Nothing) Then
            Return Fill(Me.vwContactAttachmentTypeSet)
        Else
            Me.vwContactAttachmentTypeSet = New vwContactAttachmentTypeDataSet()
            Fill(Me.vwContactAttachmentTypeSet)
            ' Merge copies the typed rows into the caller's set, which may have a different set of
            ' tables.
            dataSet.Merge(Me.vwContactAttachmentTypeSet)
            Return 0
        End If

    End Function

    Public Overridable Function FillPage(dataSet As DataSet, startRow As Integer, maxRows As Integer) As Integer Implements IvwContactAttachmentTypeDataAdapter.FillPage
        Me.vwContactAttachmentTypeSet = TryCast(dataSet, vwContactAttachmentTypeDataSet)
        If Not (Me.vwContactAttachmentTypeSet Is Nothing) Then
            Return FillPage(Me.vwContactAttachmentTypeSet, startRow, maxRows)
        Else
            Me.vwContactAttachmentTypeSet = New vwContactAttachmentTypeDataSet()
            FillPage(Me.vwContactAttachmentTypeSet, startRow, maxRows)
            dataSet.Merge(Me.vwContactAttachmentTypeSet)
            Return 0
        End If
    End Function

#End Region
    'Methods for supplying parameters to the select

    Public Overridable Function Fill(dataSet As vwContactAttachmentTypeDataSet) As Integer Implements IvwContactAttachmentTypeDataAdapter.Fill
        ' Reuses the search text from the last call that set the fill parameters, such as Fill
        ' with a description. It throws ArgumentException if no parameters exist yet.
        Dim strAttachmentTypeDescription As String
        If Not Me.fillDataParameters Is Nothing Then
            strAttachmentTypeDescription = Me.fillDataParameters(0).Value.ToString()
            Me.Fill(dataSet, strAttachmentTypeDescription)
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Paged version of the overload above, with the same rule about the stored search text.
    ''' </summary>
    Public Overridable Function FillPage(dataSet As vwContactAttachmentTypeDataSet, startRow As Integer, maxRows As Integer) As Integer Implements IvwContactAttachmentTypeDataAdapter.FillPage
        Dim strAttachmentTypeDescription As String
        If Not Me.fillDataParameters Is Nothing Then
            strAttachmentTypeDescription = Me.fillDataParameters(0).Value.ToString()
            Me.FillPage(dataSet, strAttachmentTypeDescription, startRow, maxRows)
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function

    Public Enum Attribute
        AttachmentTypeID
        AttachmentTypeDescription
    End Enum

    ''' <summary>
    ''' Builds one of three SELECT shapes from startRow and maxRows, then copies each result row
    ''' into the typed table. maxRows &lt; 0 means all rows. maxRows &gt;= 0 with startRow 0 uses
    ''' TOP. Any other page nests TOP and NOT IN subqueries on AttachmentTypeID.
    ''' </summary>
    Public Sub executePrivate(startRow As Integer, maxRows As Integer)
        ' The filter text, or "" when Filter was never set, goes straight after WHERE and before
        ' the description condition.
        m_WhereString = " WHERE " & filterString & " " & " TM1.[AttachmentTypeDescription] like " & Chr(39) & "%" & Chr(39) & " + @strAttachmentTypeDescription + " & Chr(39) & "%" & Chr(39) & ""
        If maxRows >= 0 Then

            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & " " & " TM1.[AttachmentTypeID], TM1.[AttachmentTypeDescription] FROM [xAttachmentType] TM1" & m_WhereString & orderString & ""
            Else

                ' m_WhereString always begins with " WHERE ", so this comparison never matches and
                ' the separator is always " AND ".
                If m_WhereString.TrimEnd(" ") = "".TrimEnd(" ") Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " " & "AND" & " "
                End If
                Dim recordCount As Integer = GetInternalRecordCount(AV8strAtta)

                ' Clamps the page to the rows that exist. With 25 matches, startRow 20 and maxRows
                ' 10: 25 >= 30 fails and 25 >= 20 holds, so the page has 5 rows. With 15 matches
                ' the result is 0.
                m_TopRowCount = IIf(recordCount >= startRow + maxRows, maxRows, IIf((recordCount >= startRow), recordCount - startRow, 0))
                ' An empty page returns before any query runs, so the set gets no rows. The
                ' caller's Finally still runs Cleanup.
                If m_TopRowCount = 0 Then Exit Sub
                ' Takes the first startRow IDs in order, excludes them, takes the next maxRows
                ' IDs, and selects those rows. The same orderString at each level keeps the page
                ' boundaries in line with the final order.
                scmdbuf = "SELECT TM1.[AttachmentTypeID], TM1.[AttachmentTypeDescription] FROM [xAttachmentType] TM1" & " WHERE " & "TM1.[AttachmentTypeID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[AttachmentTypeID] " & " FROM [xAttachmentType] TM1" & m_WhereString & sWhereSep & "TM1.[AttachmentTypeID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[AttachmentTypeID] " & " FROM [xAttachmentType] TM1" & m_WhereString & orderString & ")" & orderString & ")" & orderString & "" & ""
            End If
        Else

            scmdbuf = "SELECT TM1.[AttachmentTypeID], TM1.[AttachmentTypeDescription] FROM [xAttachmentType] TM1" & m_WhereString & orderString & " " & ""
        End If

        cmxAttachmentTypeSelect2 = connDefault.GetCommand(scmdbuf, False)
        If cmxAttachmentTypeSelect2.IDbCommand.Parameters.Count = 0 Then
            cmxAttachmentTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAttachmentTypeDescription", DbType.String, 50))
        End If
        ' Applies the same trim-and-pad to the stored search text as the count query does, so both
        ' queries match the same rows.
        lV8strAtta = StringUtil.PadRight(StringUtil.RTrim(AV8strAtta), 50, "%")
        cmxAttachmentTypeSelect2.SetParameter(0, lV8strAtta)
        cmxAttachmentTypeSelect2.ErrorMask = cmxAttachmentTypeSelect2.ErrorMask Or ErrorMask.NotFound
        xAttachmentTypeSelect2 = cmxAttachmentTypeSelect2.FetchData()
        Dim fillCount As Integer = 0

        ' Stops either when the reader runs out of rows or once maxRows rows are copied. Read()
        ' moves the reader forward and updates HasMoreRows.
        While cmxAttachmentTypeSelect2.HasMoreRows AndAlso fillCount <> maxRows
            m_AttachmentTypeID = dsDefault.Db.GetInt64(xAttachmentTypeSelect2, 0, m__AttachmentTypeIDIsNull)
            m_AttachmentTypeDescription = dsDefault.Db.GetString(xAttachmentTypeSelect2, 1, m__AttachmentTypeDescriptionIsNull)
            rowxAttachmentType = vwContactAttachmentTypeSet.xAttachmentType.NewxAttachmentTypeRow
            ' Each null flag is set by the Db getter, and a null column is stored as DBNull
            ' instead of the default 0 or "".
            rowxAttachmentType.Item("AttachmentTypeID") = IIf(m__AttachmentTypeIDIsNull, Convert.DBNull, m_AttachmentTypeID)
            rowxAttachmentType.Item("AttachmentTypeDescription") = IIf(m__AttachmentTypeDescriptionIsNull, Convert.DBNull, m_AttachmentTypeDescription)
            AddRowXattachmenttype()
            fillCount = fillCount + 1
            cmxAttachmentTypeSelect2.HasMoreRows = xAttachmentTypeSelect2.Read()
        End While

        xAttachmentTypeSelect2.Close()

        ' The data store is disposed here as well as in the callers' Finally blocks.
        Cleanup()

    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Calling AcceptChanges marks each loaded row Unchanged instead of Added, so the set does not
    ''' treat it as pending.
    ''' </summary>
    Private Sub AddRowXattachmenttype()
        vwContactAttachmentTypeSet.xAttachmentType.AddxAttachmentTypeRow(rowxAttachmentType)
        rowxAttachmentType.AcceptChanges()
    End Sub

#Region "Filters"

    ''' <summary>
    ''' Stores the raw condition and keeps the form from QueryHelper.AddFilterString, which
    ''' executePrivate and Open insert after WHERE.
    ''' </summary>
    Public Property Filter() As String Implements IvwContactAttachmentTypeDataAdapter.Filter
        Get
            Return Me.filterCondition
        End Get
        Set(Value As String)
            filterCondition = Value
            Me.filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property


#End Region
#Region "Orders"

    Private Sub Init_order_Xattachmenttype()
        Order = New ArrayList()
    End Sub

    ''' <summary>
    ''' Maps an Attribute value to its column by position: AttachmentTypeID (0) gives
    ''' "TM1.[AttachmentTypeID]".
    ''' </summary>
    Public Shared Function GetAttributeName(attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function


#End Region
#Region "Initialization"

    ''' <summary>
    ''' Resets all per-fill state before each fill.
    ''' </summary>
    Private Sub Initialize()
        Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        AV8strAtta = ""
        scmdbuf = ""
        m_WhereString = ""
        lV8strAtta = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__AttachmentTypeIDIsNull = False
        m_AttachmentTypeID = 0
        m__AttachmentTypeDescriptionIsNull = False
        m_AttachmentTypeDescription = ""


        ' A transaction taken from the slot is dropped so the current slot value is read again. A
        ' transaction set through the property stays until it is replaced.
        If daTransactionFromSlot Then daCurrentTransaction = Nothing
        If (Transaction Is Nothing) Then
            daCurrentTransaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            daTransactionFromSlot = True
        End If
    End Sub


#End Region
    ''' <summary>
    ''' Listed in the same order as the Attribute enum, because the enum value is used as the index.
    ''' </summary>
    Private Shared attributeNames As String() = New String() { _
                "TM1.[AttachmentTypeID]", _
                "TM1.[AttachmentTypeDescription]"}

    ''' <summary>
    ''' One sort key: the column chosen by an Attribute value, plus its direction, which defaults to
    ''' ascending. OrderAttributeString is set once in the constructor.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(orderAttributeName As Attribute, orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
End Class

''' <summary>
''' Forward-only reader over the same query, without paging. Open returns the live IDataReader, and
''' the caller must Dispose or Close this object to release the reader, the connection and the data
''' store.
''' </summary>
Public Class vwContactAttachmentTypeDataReader
    Implements IDisposable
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
    Private lV8strAtta As String
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmxAttachmentTypeSelect3 As ReadWriteCommand
    Private xAttachmentTypeSelect3 As System.Data.IDataReader

#Region "Constructors"
    ''' <summary>
    ''' No data store exists until Open calls init_reader.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Init_order_Xattachmenttype()
        orderString = GetOrderString(Order, true)
        reverseOrderString = GetOrderString(Order, false)
    End Sub


    ''' <summary>
    ''' Creates a new DataStore on every Open and rebuilds the order strings from the current Order.
    ''' </summary>
    Private Sub init_reader()
        Initialize()

        orderString = GetOrderString(Order, true)
        reverseOrderString = GetOrderString(Order, false)
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
        m_Closed = True
    End Sub
#End Region

    Public Property Transaction() As IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' The returned reader is owned by this object. Calling Open again replaces the command,
    ''' connection and data store fields, so the earlier reader should be disposed first.
    ''' </summary>
    Public Function Open(strAttachmentTypeDescription As String) As IDataReader
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' Same WHERE form as the adapter: filter text first, then the description contains-match.
        m_WhereString = " WHERE " & filterString & " " & " TM1.[AttachmentTypeDescription] like " & Chr(39) & "%" & Chr(39) & " + @strAttachmentTypeDescription + " & Chr(39) & "%" & Chr(39) & ""
        scmdbuf = "SELECT TM1.[AttachmentTypeID], TM1.[AttachmentTypeDescription] FROM [xAttachmentType] TM1" & m_WhereString & " " & orderString & "  "
        cmxAttachmentTypeSelect3 = connDefault.GetCommand(scmdbuf, False)
        If cmxAttachmentTypeSelect3.IDbCommand.Parameters.Count = 0 Then
            cmxAttachmentTypeSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAttachmentTypeDescription", DbType.String, 50))
        End If
        ' Trims the search text and pads it with '%' to 50 characters, as the adapter does.
        lV8strAtta = StringUtil.PadRight(StringUtil.RTrim(strAttachmentTypeDescription), 50, "%")
        cmxAttachmentTypeSelect3.SetParameter(0, lV8strAtta)
        cmxAttachmentTypeSelect3.ErrorMask = cmxAttachmentTypeSelect3.ErrorMask Or ErrorMask.NotFound
        ' With no transaction, the command behavior comes from Configuration. Inside a
        ' transaction, Default is used.
        xAttachmentTypeSelect3 = cmxAttachmentTypeSelect3.ExecuteReader(IIf(Me.daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Return xAttachmentTypeSelect3
    End Function

    ''' <summary>
    ''' m_Disposed makes repeat calls do nothing. The nested Finally blocks make sure the connection
    ''' close and Cleanup still run when an earlier close throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose

        If Not m_Disposed Then
            m_Disposed = True
            Try
                If Not xAttachmentTypeSelect3 Is Nothing Then xAttachmentTypeSelect3.Close()
            Finally
                Try
                    If Not connDefault Is Nothing Then connDefault.Close()
                Finally
                    If Not dsDefault Is Nothing Then Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Closing and disposing are the same operation here.
    ''' </summary>
    Public Sub Close()
        Me.Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Same ORDER BY construction as the adapter's GetOrderString, but over this class's own
    ''' OrderAttribute type.
    ''' </summary>
    Public Shared Function GetOrderString(ListOrder As ArrayList, AscendingOrder As Boolean) As String
        Dim orderItem As OrderAttribute
        Dim orderString = ""
        Dim sep As String = ""
        If ListOrder.Count > 0 Then
            sep = " ORDER BY "
        End If
        For Each orderItem In ListOrder
            If orderItem.OrderAttributeAscending = AscendingOrder Then
                orderString &= sep & " " & orderItem.OrderAttributeString
            Else
                orderString &= sep & " " & orderItem.OrderAttributeString & " DESC"
            End If
            sep = ", "
        Next

        Return orderString
    End Function

#Region "Filters"
    ''' <summary>
    ''' Stores the condition and the QueryHelper form that Open puts after WHERE.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return Me.filterCondition
        End Get
        Set(Value As String)
            filterCondition = Value
            Me.filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
#End Region

#Region "Orders"
    Private Sub Init_order_Xattachmenttype()
        Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

#End Region
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

#Region "Initialization"
    ''' <summary>
    ''' Clears m_Disposed, so a reader that was disposed and opened again can be disposed again.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""
        lV8strAtta = ""

        ' Unlike the adapter, this class does not record where the transaction came from, so a
        ' slot transaction picked up once stays assigned for later Opens.
        If (Transaction Is Nothing) Then
            Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Indexed by this class's Attribute enum, so the two must stay in the same order.
    ''' </summary>
    Private Shared attributeNames As String() = New String() { _
                "TM1.[AttachmentTypeID]", _
                "TM1.[AttachmentTypeDescription]"}
    ''' <summary>
    ''' Sort key for the reader class, built the same way as the adapter's OrderAttribute but as a
    ''' separate type.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(orderAttributeName As Attribute, orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
    Public Enum Attribute
        AttachmentTypeID
        AttachmentTypeDescription
    End Enum

End Class
