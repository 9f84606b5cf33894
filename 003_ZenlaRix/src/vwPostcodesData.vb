' Reads postcode rows from the xPostcodes table whose PostcodeNumber contains a search string,
' either into a typed vwPostcodesDataSet (vwPostcodesDataAdapter) or as a forward-only IDataReader
' (vwPostcodesDataReader). Both classes build the SQL text from three parts: the optional Filter
' fragment, a fixed LIKE condition on @PostcodeNumber, and an ORDER BY clause made from the Order
' list of OrderAttribute entries. The adapter's fill methods call Initialize, open a connection
' from the DataStore, build and run the query through executePrivate, and dispose the DataStore
' afterwards. The reader keeps its command and connection open after Open until Dispose or Close.
' When no transaction is set, both take one from the thread's named data slot, so calls on one
' thread can share a transaction.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Threading
Imports System.Exception

Imports System.Collections
Imports Deklarit.Utils
Imports Deklarit.Diagnostics
Imports Deklarit.Data
Imports Deklarit.Security

Imports System.Data.SqlClient
Imports System.Resources

''' <summary>
''' Read-only IDataAdapter over xPostcodes: the search value given to a fill method is kept in a
''' one-element parameter array, so the parameterless Fill and FillPage overloads can repeat the
''' last search.
''' </summary>
Public Class vwPostcodesDataAdapter
    Inherits Object
    Implements System.Data.IDataAdapter
    Implements IvwPostcodesDataAdapter

    ''' <summary>
    ''' Target data set of the current fill, replaced on every Fill or FillPage call; executePrivate
    ''' adds its rows to this set's xPostcodes table.
    ''' </summary>
    Private vwPostcodesSet As vwPostcodesDataSet

    Private daCurrentTransaction As System.Data.IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' List of OrderAttribute entries, turned into SQL by GetOrderString; the constructor sets it
    ''' to ascending PostcodeNumber.
    ''' </summary>
    Private orderArray As ArrayList

    Private fillDataParameters() As Data.Common.DbParameter
    Private rowxPostcodes As vwPostcodesDataSet.xPostcodesRow

    Private m_RecordCount As Integer


    ''' <summary>
    ''' Per-row read buffers: executePrivate writes each column into these fields together with its
    ''' null flag before it copies the values into a new row.
    ''' </summary>
    Private m_PostcodeID As Int64
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    Private m__PostcodeIDIsNull As Boolean
    Private m__PostcodeNumberIsNull As Boolean

    ''' <summary>
    ''' AV8strPost holds the caller's search text for executePrivate; AV12Postco and lV12Postco hold
    ''' that text and the LIKE value built from it.
    ''' </summary>
    Private AV8strPost As String
    Private lV12Postco As String
    Private AV12Postco As String
    Private m_PostcodeNumber As String

    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager


    Private connDefault As ReadWriteConnection
    Private cmxPostcodesSelect1 As ReadWriteCommand
    Private xPostcodesSelect1 As IDataReader
    Private cmxPostcodesSelect2 As ReadWriteCommand
    Private xPostcodesSelect2 As IDataReader

    Public Enum Attribute
        PostcodeID
        PostcodeNumber
    End Enum
    ''' <summary>
    ''' SQL column text for each Attribute value, indexed by the enum's numeric value, so the
    ''' array's order must match the enum's order.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[PostcodeID]", "TM1.[PostcodeNumber]"}
    ''' <summary>
    ''' One ORDER BY term: the column, its direction, and the SQL text looked up from attributeNames
    ''' when the entry is built.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As ZenlaRix.vwPostcodesDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As ZenlaRix.vwPostcodesDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = ZenlaRix.vwPostcodesDataAdapter.attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As ZenlaRix.vwPostcodesDataAdapter.Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = ZenlaRix.vwPostcodesDataAdapter.attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' Makes the SQL Server DataStore and the default order, ascending PostcodeNumber, before any
    ''' fill runs.
    ''' </summary>
    Public Sub New()
        Me.dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Xpostcodes()
        Me.orderString = vwPostcodesDataAdapter.GetOrderString(Me.Order, True)
        Me.reverseOrderString = vwPostcodesDataAdapter.GetOrderString(Me.Order, False)
    End Sub

    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property

    Public Property Order() As System.Collections.ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds an ORDER BY clause from the list, or returns an empty string for an empty list. An
    ''' entry gets DESC when its own direction differs from AscendingOrder. With the default list,
    ''' True gives " ORDER BY  TM1.[PostcodeNumber]" and False gives the same text followed by "
    ''' DESC". Later entries are joined with ", ".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderBy As String = ""
        Dim sep As String = ""
        If ListOrder.Count > 0 Then
            sep = " ORDER BY "
        End If
        Dim attr As vwPostcodesDataAdapter.OrderAttribute

        For Each attr In ListOrder
            If attr.OrderAttributeAscending = AscendingOrder Then
                orderBy = orderBy & sep & " " & attr.OrderAttributeString
            Else
                orderBy = orderBy & sep & " " & attr.OrderAttributeString & " DESC"
            End If

            sep = ", "
        Next
        Return orderBy
    End Function

    ''' <summary>
    ''' Always reports Passthrough, and the setter ignores its value, because no table mapping is
    ''' used.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            'Do nothing
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Returns a new, empty collection on each call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Does not query the database. It returns the tables the data set already has, whatever
    ''' schemaType is.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dataTables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    ''' <summary>
    ''' The adapter only reads, so any attempt to save changes through it fails.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    ''' <summary>
    ''' Creates the parameter array once, with a single string parameter named strPostcodeNumber and
    ''' no value. Later calls return the same array.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim param As Data.Common.DbParameter
            param = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
            param.ParameterName = "strPostcodeNumber"
            param.DbType = DbType.String
            fillDataParameters = New Data.Common.DbParameter() {param}
        End If

        Return fillDataParameters
    End Function

    Private Sub SetFillParameters(ByVal strPostcodeNumber As String)
        ' The parameter array is created on the first call, and every call stores the given
        ' value in it.
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = strPostcodeNumber
    End Sub

    ''' <summary>
    ''' Fills the typed set with every matching row. maxRows -1 means no TOP and no row limit in
    ''' executePrivate. The return value is 0 whatever the number of rows.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwPostcodesDataSet, ByVal strPostcodeNumber As String) As Integer Implements IvwPostcodesDataAdapter.Fill
        Me.Initialize()
        ' The connection is taken after Initialize, because Initialize may pick up the thread's
        ' transaction first.
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        Me.vwPostcodesSet = dataSet
        Me.SetFillParameters(strPostcodeNumber)
        Me.AV8strPost = strPostcodeNumber

        ' The order strings are rebuilt here, so changes made to Order after construction apply to
        ' this fill.
        Me.orderString = vwPostcodesDataAdapter.GetOrderString(Me.Order, True)
        Me.reverseOrderString = vwPostcodesDataAdapter.GetOrderString(Me.Order, False)
        Try
            Me.executePrivate(0, -1)
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged fill: startRow is the zero-based number of rows to skip and maxRows the page size. For
    ''' example, startRow 20 and maxRows 10 return rows 21 to 30 of the ordered result.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwPostcodesDataSet, ByVal strPostcodeNumber As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwPostcodesDataAdapter.FillPage
        Me.Initialize()
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        Me.vwPostcodesSet = dataSet
        Me.SetFillParameters(strPostcodeNumber)
        Me.AV8strPost = strPostcodeNumber

        Me.orderString = vwPostcodesDataAdapter.GetOrderString(Me.Order, True)
        Me.reverseOrderString = vwPostcodesDataAdapter.GetOrderString(Me.Order, False)
        Try
            Me.executePrivate(startRow, maxRows)
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts matching rows and stores the value as the fill parameter. Initialize isn't called
    ''' here, so only a transaction set before this call is used.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strPostcodeNumber As String) As Integer Implements IvwPostcodesDataAdapter.GetRecordCount
        Try
            Me.SetFillParameters(strPostcodeNumber)
            Return Me.GetInternalRecordCount(strPostcodeNumber)

        Finally
            Me.Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount(ByVal strPostcodeNumber As String) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' The count query has only the postcode condition; the Filter fragment isn't part of it.
        Dim whereString As String = " WHERE [PostcodeNumber] like '%' + @PostcodeNumber + '%'"
        Me.scmdbuf = "SELECT COUNT(*) FROM [xPostcodes]" & whereString & "  "
        Me.cmxPostcodesSelect1 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' @PostcodeNumber doesn't get a second one.
        If Me.cmxPostcodesSelect1.IDbCommand.Parameters.Count = 0 Then
            Me.cmxPostcodesSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PostcodeNumber", DbType.String, 50))
        End If
        Me.AV12Postco = strPostcodeNumber
        ' Trailing spaces are trimmed and the value is padded with % to the 50-character parameter
        ' size, then wrapped in % by the SQL, so the search matches the text anywhere in
        ' PostcodeNumber.
        Me.lV12Postco = StringUtil.PadRight(StringUtil.RTrim(Me.AV12Postco), 50, "%")

        Me.cmxPostcodesSelect1.SetParameter(0, Me.lV12Postco)
        Me.cmxPostcodesSelect1.ErrorMask = Me.cmxPostcodesSelect1.ErrorMask Or ErrorMask.NotFound

        Me.xPostcodesSelect1 = Me.cmxPostcodesSelect1.FetchData()
        ' A NULL count is read as 0.
        If Me.xPostcodesSelect1.IsDBNull(0) Then
            Me.m_RecordCount = 0
        Else
            Me.m_RecordCount = Me.xPostcodesSelect1.GetInt32(0)
        End If
        Me.xPostcodesSelect1.Close()

        Return Me.m_RecordCount
    End Function

    ''' <summary>
    ''' Any other DataSet type is filled through a new vwPostcodesDataSet whose rows are then
    ''' merged into it.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwPostcodesDataAdapter.Fill
        Me.vwPostcodesSet = TryCast(dataSet, vwPostcodesDataSet)

        If Me.vwPostcodesSet Is Nothing Then
            Me.vwPostcodesSet = New vwPostcodesDataSet
            Me.Fill(Me.vwPostcodesSet)
            dataSet.Merge(Me.vwPostcodesSet)
            Return 0
        End If
        Return Me.Fill(Me.vwPostcodesSet)

    End Function

    ''' <summary>
    ''' Same as the DataSet Fill overload, but for one page: a non-typed set gets the page through a
    ''' temporary typed set, then a merge.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwPostcodesDataAdapter.FillPage
        Me.vwPostcodesSet = TryCast(dataSet, vwPostcodesDataSet)
        If Me.vwPostcodesSet Is Nothing Then
            Me.vwPostcodesSet = New vwPostcodesDataSet
            Me.FillPage(Me.vwPostcodesSet, startRow, maxRows)
            dataSet.Merge(Me.vwPostcodesSet)
            Return 0
        End If

        Return Me.FillPage(Me.vwPostcodesSet, startRow, maxRows)

    End Function

    ''' <summary>
    ''' Repeats the last search value stored by SetFillParameters. Without a stored parameter array
    ''' it throws ArgumentException, and the array must also hold a value, because Value.ToString()
    ''' is called on it.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwPostcodesDataSet) As Integer Implements IvwPostcodesDataAdapter.Fill
        If Not (Me.fillDataParameters Is Nothing) Then
            Me.Fill(dataSet, Me.fillDataParameters(0).Value.ToString())
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As vwPostcodesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwPostcodesDataAdapter.FillPage
        If Not (Me.fillDataParameters Is Nothing) Then
            Me.FillPage(dataSet, Me.fillDataParameters(0).Value.ToString(), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Runs the select for the current search into vwPostcodesSet and chooses the SQL by maxRows
    ''' and startRow: a negative maxRows gives a plain ordered select, startRow 0 gives SELECT TOP
    ''' maxRows, and any other startRow gives a ROW_NUMBER page.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' When Filter has never been set, filterString is Nothing, and VB string concatenation
        ' treats it as empty, which leaves only the postcode condition.
        Me.m_WhereString = " WHERE " + Me.filterString + "  TM1.[PostcodeNumber] like '%' + @PostcodeNumber + '%'"

        If maxRows >= 0 Then
            If startRow = 0 Then
                ' First page: TOP limits the rows on the server. With maxRows 0 the query asks for
                ' none, and the loop below stops at once.
                Me.scmdbuf = "SELECT TOP " + maxRows.ToString + "  TM1.[PostcodeID], TM1.[PostcodeNumber] " & _
                                " FROM [xPostcodes] TM1" & Me.m_WhereString & Me.orderString & ""
            Else
                If String.Compare(Me.m_WhereString.TrimEnd(" "), "".TrimEnd(" ")) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' orderString already begins with " ORDER BY ", so it forms the OVER clause of
                ' ROW_NUMBER. For this reason Order must not be empty for pages after the first.
                ' The BETWEEN bounds are one-based: startRow 5 and maxRows 5 give BETWEEN 6 AND
                ' 10.
                Me.scmdbuf = " SELECT * FROM ( " + _
                                "SELECT  TM1.[PostcodeID], TM1.[PostcodeNumber]" + _
                                 ", ROW_NUMBER() OVER " + _
                                 " ( " + Me.orderString + " ) AS DK_PAGENUM   " + _
                                "FROM [xPostcodes] TM1 " + Me.m_WhereString + " ) AS DK_PAGE" + _
                                " WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString + " ORDER BY DK_PAGENUM"
            End If
        Else
            Me.scmdbuf = "SELECT TM1.[PostcodeID], TM1.[PostcodeNumber]" & _
                " FROM [xPostcodes] TM1" & Me.m_WhereString + Me.orderString + " "
        End If

        Me.cmxPostcodesSelect2 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        If Me.cmxPostcodesSelect2.IDbCommand.Parameters.Count = 0 Then
            Me.cmxPostcodesSelect2.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PostcodeNumber", DbType.String, 50))
        End If

        Me.AV12Postco = Me.AV8strPost
        Me.lV12Postco = StringUtil.PadRight(StringUtil.RTrim(Me.AV12Postco), 50, "%")

        Me.cmxPostcodesSelect2.SetParameter(0, Me.lV12Postco)
        Me.cmxPostcodesSelect2.ErrorMask = Me.cmxPostcodesSelect2.ErrorMask Or ErrorMask.NotFound

        Me.xPostcodesSelect2 = Me.cmxPostcodesSelect2.FetchData()
        Dim currentRecord As Integer = 0
        ' currentRecord <> maxRows never stops the loop when maxRows is -1, so Fill reads every
        ' row, while paged calls stop after maxRows rows.
        While Me.cmxPostcodesSelect2.HasMoreRows AndAlso currentRecord <> maxRows
            ' The null flags are passed by reference and set for each column, so they are fresh
            ' for this row before the values below are checked.
            Me.m_PostcodeID = Me.dsDefault.Db.GetInt64(Me.xPostcodesSelect2, 0, Me.m__PostcodeIDIsNull)
            Me.m_PostcodeNumber = Me.dsDefault.Db.GetString(Me.xPostcodesSelect2, 1, Me.m__PostcodeNumberIsNull)

            Me.rowxPostcodes = Me.vwPostcodesSet.xPostcodes.NewxPostcodesRow

            ' A NULL column is stored as DBNull, not as the 0 or empty string left in the buffer.
            Me.rowxPostcodes.Item("PostcodeID") = IIf(Me.m__PostcodeIDIsNull, System.Convert.DBNull, Me.m_PostcodeID)
            Me.rowxPostcodes.Item("PostcodeNumber") = IIf(Me.m__PostcodeNumberIsNull, System.Convert.DBNull, Me.m_PostcodeNumber)
            Me.AddRowXpostcodes()
            currentRecord = currentRecord + 1
            ' HasMoreRows is moved forward by hand after each row, which keeps the loop test in
            ' step with the open data reader.
            Me.cmxPostcodesSelect2.HasMoreRows = Me.xPostcodesSelect2.Read()
        End While
        Me.xPostcodesSelect2.Close()
        Me.Cleanup()

    End Sub
    ''' <summary>
    ''' Disposes the DataStore made in the constructor.
    ''' </summary>
    Protected Sub Cleanup()
        Me.dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges marks the new row Unchanged, so the data set treats fetched rows as loaded
    ''' data and not as pending inserts.
    ''' </summary>
    Private Sub AddRowXpostcodes()
        Me.vwPostcodesSet.xPostcodes.AddxPostcodesRow(Me.rowxPostcodes)
        rowxPostcodes.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Setting Filter stores the raw condition and builds, through QueryHelper, the fragment that
    ''' is placed right after WHERE and before the postcode condition in the fill queries.
    ''' </summary>
    Public Property Filter() As String Implements IvwPostcodesDataAdapter.Filter
        Get
            Return Me.filterCondition
        End Get
        Set(ByVal Value As String)
            Me.filterCondition = Value
            Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' The default order, ascending PostcodeNumber, also gives the ROW_NUMBER paging its ORDER BY.
    ''' </summary>
    Private Sub Init_order_Xpostcodes()
        ' PostcodeNumber, Ascending
        Me.Order = New ArrayList
        Me.Order.Add(New vwPostcodesDataAdapter.OrderAttribute(vwPostcodesDataAdapter.Attribute.PostcodeNumber, True))
    End Sub
    Public Shared Function GetAttributeName(ByVal attribute As ZenlaRix.vwPostcodesDataAdapter.Attribute) As String
        Return vwPostcodesDataAdapter.attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Clears the fields left by the previous call before a new fill. When no transaction is set,
    ''' it takes the one stored in the thread's named data slot, so fills on that thread join that
    ''' transaction.
    ''' </summary>
    Private Sub Initialize()
        Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        Me.AV8strPost = ""
        Me.scmdbuf = ""
        Me.m_WhereString = ""
        Me.lV12Postco = ""
        Me.AV12Postco = ""
        Me.m_RecordCount = 0

        Me.sWhereSep = ""
        Me.m__PostcodeIDIsNull = False
        Me.m_PostcodeID = 0
        Me.m__PostcodeNumberIsNull = False
        Me.m_PostcodeNumber = ""
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
End Class
''' <summary>
''' Streams matching postcode rows: Open returns a live IDataReader, and Dispose or Close must be
''' called to free the reader, the connection and the DataStore.
''' </summary>
Public Class vwPostcodesDataReader
    Inherits Object
    Implements IDisposable
    Private daCurrentTransaction As System.Data.IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' m_Disposed stops Dispose from releasing resources twice. init_reader sets it back to False,
    ''' so each Open can later be disposed again.
    ''' </summary>
    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    Private lV12Postco As String
    Private AV12Postco As String
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmxPostcodesSelect3 As ReadWriteCommand
    Private xPostcodesSelect3 As IDataReader

    Public Enum Attribute
        PostcodeID
        PostcodeNumber
    End Enum
    Private Shared attributeNames() As String = {"TM1.[PostcodeID]", "TM1.[PostcodeNumber]"}
    Public Class OrderAttribute
        Public OrderAttributeName As ZenlaRix.vwPostcodesDataReader.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As ZenlaRix.vwPostcodesDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = ZenlaRix.vwPostcodesDataReader.attributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(ByVal orderAttributeName As ZenlaRix.vwPostcodesDataReader.Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = ZenlaRix.vwPostcodesDataReader.attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
    Public Sub New()
        Init_order_Xpostcodes()
        Me.orderString = vwPostcodesDataReader.GetOrderString(Me.Order, True)
        Me.reverseOrderString = vwPostcodesDataReader.GetOrderString(Me.Order, False)
    End Sub
    ''' <summary>
    ''' Each Open runs this, so each call gets a fresh DataStore and order strings built from the
    ''' current Order list.
    ''' </summary>
    Private Sub init_reader()
        Initialize()
        Me.orderString = vwPostcodesDataReader.GetOrderString(Me.Order, True)
        Me.reverseOrderString = vwPostcodesDataReader.GetOrderString(Me.Order, False)
        Me.dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Me.m_Disposed = False
        Me.m_Closed = True
    End Sub
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the same filtered, ordered select as a full adapter fill, without paging, and returns
    ''' the open reader. The command and connection stay open until Dispose.
    ''' </summary>
    Public Function Open(ByVal strPostcodeNumber As String) As System.Data.IDataReader
        Me.init_reader()
        Me.m_Closed = False
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        Me.m_WhereString = " WHERE " + Me.filterString + "  TM1.[PostcodeNumber] like '%' + @PostcodeNumber + '%'"
        Me.scmdbuf = "SELECT TM1.[PostcodeID], TM1.[PostcodeNumber]" & _
            " FROM [xPostcodes] TM1" & Me.m_WhereString & " " + Me.orderString + "  "

        Me.cmxPostcodesSelect3 = Me.connDefault.GetCommand(Me.scmdbuf, False)
        If Me.cmxPostcodesSelect3.IDbCommand.Parameters.Count = 0 Then
            Me.cmxPostcodesSelect3.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PostcodeNumber", DbType.String, 50))
        End If

        Me.AV12Postco = strPostcodeNumber
        Me.lV12Postco = StringUtil.PadRight(StringUtil.RTrim(Me.AV12Postco), 50, "%")

        Me.cmxPostcodesSelect3.SetParameter(0, Me.lV12Postco)
        Me.cmxPostcodesSelect3.ErrorMask = Me.cmxPostcodesSelect3.ErrorMask Or ErrorMask.NotFound

        ' Without a transaction, the command behaviour comes from
        ' Configuration.ReaderCommandBehavior. Inside a transaction, Default is used, which leaves
        ' the shared connection open.
        Me.xPostcodesSelect3 = Me.cmxPostcodesSelect3.ExecuteReader(IIf(Me.daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Return Me.xPostcodesSelect3
    End Function

    ''' <summary>
    ''' Closes the reader, then the connection, then the DataStore. The nested Finally blocks make
    ''' each step run even if an earlier one throws.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not Me.m_Disposed Then
            Me.m_Disposed = True
            Try
                Me.xPostcodesSelect3.Close()
            Finally
                Try
                    Me.connDefault.Close()

                Finally
                    Me.Cleanup()
                End Try
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Close does the same as Dispose, so after Close the reader can't be used again until Open is
    ''' called.
    ''' </summary>
    Public Sub Close()
        Me.Dispose()
    End Sub

    Public Property Order() As System.Collections.ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            Me.orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' Same rule as the adapter's GetOrderString: DESC is added when an entry's direction differs
    ''' from AscendingOrder, and an empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderBy As String = ""
        Dim sep As String = ""
        If ListOrder.Count > 0 Then
            sep = " ORDER BY "
        End If
        Dim attr As vwPostcodesDataReader.OrderAttribute

        For Each attr In ListOrder
            If attr.OrderAttributeAscending = AscendingOrder Then
                orderBy = orderBy & sep & " " & attr.OrderAttributeString
            Else
                orderBy = orderBy & sep & " " & attr.OrderAttributeString & " DESC"
            End If

            sep = ", "
        Next
        Return orderBy
    End Function

    ''' <summary>
    ''' The fragment built here goes right after WHERE in Open's query, before the postcode
    ''' condition.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return Me.filterCondition
        End Get
        Set(ByVal Value As String)
            Me.filterCondition = Value
            Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property
    Private Sub Init_order_Xpostcodes()
        ' PostcodeNumber, Ascending
        Me.Order = New ArrayList
        Me.Order.Add(New vwPostcodesDataReader.OrderAttribute(vwPostcodesDataReader.Attribute.PostcodeNumber, True))
    End Sub
    Public Shared Function GetAttributeName(ByVal attribute As ZenlaRix.vwPostcodesDataReader.Attribute) As String
        Return vwPostcodesDataReader.attributeNames(attribute)
    End Function
    Protected Sub Cleanup()
        Me.dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Runs from init_reader before each Open, and clears the query fields. When no transaction is
    ''' set, it takes the thread slot's transaction, as the adapter does.
    ''' </summary>
    Private Sub Initialize()
        Me.m_Disposed = False
        Me.m_Closed = False
        Me.scmdbuf = ""
        Me.m_WhereString = ""
        Me.lV12Postco = ""
        Me.AV12Postco = ""
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
End Class
