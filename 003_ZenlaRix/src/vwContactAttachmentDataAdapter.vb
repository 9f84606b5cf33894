' Reads rows from the xAttachment table for one attachment ID, either copying them into a typed
' data set or handing them out through a live data reader. The adapter builds a SELECT from the
' key condition, an optional filter fragment and an ORDER BY made from its Order list. It can page
' the result with TOP or ROW_NUMBER, then copies each row into the data set's xAttachment table as
' an unchanged row. Each keyed fill runs Initialize, opens a connection under the assigned or
' thread-slot transaction, executes the query, and disposes the data store in a Finally block. The
' reader class runs the same unpaged query but returns the open reader and leaves closing to its
' Dispose or Close.
Option Explicit On
Option Infer On

Imports System
Imports System.Configuration
Imports System.Data
Imports System.Data.Common
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils

''' <summary>
''' Read-only data adapter over xAttachment: filling works, Update throws, and the mapping and
''' schema members return fixed values rather than configurable ones.
''' </summary>
Public Class vwContactAttachmentDataAdapter
    Implements IDataAdapter
    Implements IvwContactAttachmentDataAdapter


    ''' <summary>
    ''' Target set for the current fill; executePrivate and AddRowXattachment add rows to its
    ''' xAttachment table, so it must be assigned before executePrivate runs.
    ''' </summary>
    Private vwContactAttachmentSet As vwContactAttachmentDataSet


    ''' <summary>
    ''' Transaction passed to GetReadWriteConnection; when it is Nothing at fill time, Initialize
    ''' takes one from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    ''' <summary>
    ''' Sets the default order and precomputes both order strings; fills recompute them, so later
    ''' changes to Order still take effect.
    ''' </summary>
    Public Sub New()
        Init_order_Xattachment()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    Public Property Transaction() As IDbTransaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList
    ''' <summary>
    ''' List of OrderAttribute items; GetOrderString casts each element to OrderAttribute, so any
    ''' other element type fails when the order string is built.
    ''' </summary>
    Public Property Order() As System.Collections.ArrayList
        Get
            Order = orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' The first key gets " ORDER BY " and later keys get ", ". A key whose ascending flag equals
    ''' AscendingOrder is written plain, any other gets " DESC". With the default list, True gives "
    ''' ORDER BY  TM1.[AttachmentID]" and False adds " DESC"; an empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        ''/* begin generated 06 */
        Dim orderString As String = ""
        Dim orderPrefix As String = ""

        If (ListOrder.Count > 0) Then
            orderPrefix = " ORDER BY "
        End If
        Dim currentOrderAttribute As OrderAttribute

        For Each currentOrderAttribute In ListOrder
            If (currentOrderAttribute.OrderAttributeAscending = AscendingOrder) Then
                orderString += orderPrefix + " " + currentOrderAttribute.OrderAttributeString
            Else
                orderString += orderPrefix + " " + currentOrderAttribute.OrderAttributeString + " DESC"
            End If
            orderPrefix = ", "
        Next

        Return orderString
        ''/* end generated 06 */
    End Function

    ''' <summary>
    ''' The getter always reports Passthrough and the setter discards its value.
    ''' </summary>
    Public Property MissingMappingAction() As Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; assignments are discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new, empty collection on every read, so mappings added through it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As Data.ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            ''/* begin generated 20 */
            TableMappings = New System.Data.Common.DataTableMappingCollection

            ''/* end generated 20 */
        End Get
    End Property

    ''' <summary>
    ''' Returns the set's existing tables as an array; schemaType is not used and nothing is read
    ''' from the database. For a set with no tables the bound is -1, giving an empty array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As Data.DataSet, ByVal schemaType As Data.SchemaType) As Data.DataTable() Implements IDataAdapter.FillSchema
        ''/* begin generated 22 */
        Dim dataTables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables

        ''/* end generated 22 */
    End Function

    ''' <summary>
    ''' Writing is not supported; every call throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As Data.DataSet) As Integer Implements IDataAdapter.Update
        ''/* begin generated 24 */
        Throw New InvalidOperationException()
        ''/* end generated 24 */
    End Function

    ''' <summary>
    ''' Cached single parameter holding the last ID given to a keyed fill; the overloads without an
    ''' ID read it back and throw when it was never created.
    ''' </summary>
    Private fillDataParameters As DbParameter()


    ''' <summary>
    ''' Creates the parameter lazily from the SqlClient provider factory and caches it, so repeated
    ''' calls return the same array and a value stored by SetFillParameters survives.
    ''' </summary>
    Public Overridable Function GetFillParameters() As Data.IDataParameter() Implements IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            Dim intContactAttachmentIDParam As DbParameter = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
            intContactAttachmentIDParam.ParameterName = "intContactAttachmentID"
            intContactAttachmentIDParam.DbType = DbType.Int32

            fillDataParameters = New DbParameter() {intContactAttachmentIDParam}
        End If

        GetFillParameters = fillDataParameters
    End Function

    Private Sub SetFillParameters(ByVal intContactAttachmentID As Integer)

        If (fillDataParameters Is Nothing) Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = intContactAttachmentID
    End Sub
    ''' <summary>
    ''' Fills every row for one ID by running executePrivate with maxRows -1, meaning no limit. It
    ''' returns 0, not the row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwContactAttachmentDataSet, _
        ByVal intContactAttachmentID As Integer) As Integer Implements IvwContactAttachmentDataAdapter.Fill
        ' Initialize must run before the connection is opened, since it may take the transaction
        ' from the thread slot that GetReadWriteConnection then uses.
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Dim recordCount As Integer
        vwContactAttachmentSet = dataSet

        SetFillParameters(intContactAttachmentID)

        ' executePrivate binds AV8intCont, not the argument, so this assignment selects the rows.
        AV8intCont = intContactAttachmentID
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' The Finally block disposes the data store even when the query fails.
        Try
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Like the keyed Fill, but it passes a window through; startRow 20 with maxRows 10 requests
    ''' rows 21 to 30 in the current order.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwContactAttachmentDataSet, _
        ByVal intContactAttachmentID As Integer, _
        ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwContactAttachmentDataAdapter.FillPage
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Dim recordCount As Integer
        vwContactAttachmentSet = dataSet

        SetFillParameters(intContactAttachmentID)

        AV8intCont = intContactAttachmentID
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
    ''' Counts matching rows without calling Initialize. Only the AttachmentID condition is applied,
    ''' not the filter or the order. It also updates the cached fill parameter.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal intContactAttachmentID As Integer) As Integer Implements IvwContactAttachmentDataAdapter.GetRecordCount

        Try
            SetFillParameters(intContactAttachmentID)
            Return GetInternalRecordCount(intContactAttachmentID)
        Finally
            Cleanup()
        End Try

    End Function

    ''' <summary>
    ''' Runs SELECT COUNT(*) with the ID parameter and reads the first column; a DBNull result
    ''' counts as 0.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal intContactAttachmentID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Dim condBuffer As String = " WHERE [AttachmentID] = @intContactAttachmentID"
        scmdbuf = "SELECT COUNT(*) FROM [xAttachment]" + _
                  condBuffer + _
                  "  "
        cmxAttachmentSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so a reused command keeps a
        ' single parameter at index 0 for SetParameter.
        If cmxAttachmentSelect1.IDbCommand.Parameters.Count = 0 Then
            cmxAttachmentSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intContactAttachmentID", DbType.Int32))
        End If
        cmxAttachmentSelect1.SetParameter(0, intContactAttachmentID)
        cmxAttachmentSelect1.ErrorMask = cmxAttachmentSelect1.ErrorMask Or ErrorMask.NotFound
        xAttachmentSelect1 = cmxAttachmentSelect1.FetchData()
        If xAttachmentSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = xAttachmentSelect1.GetInt32(0)
        End If
        xAttachmentSelect1.Close()

        Return m_RecordCount
    End Function

    ''' <summary>
    ''' A typed set is filled directly; any other DataSet gets a fresh typed set that is filled and
    ''' then merged in. Both paths use the overload that reads the ID from the cached parameter, so
    ''' that parameter must already exist.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, IvwContactAttachmentDataAdapter.Fill
        Dim recordCount As Integer
        vwContactAttachmentSet = TryCast(dataSet, vwContactAttachmentDataSet)
        If Not (vwContactAttachmentSet Is Nothing) Then
            recordCount = Fill(vwContactAttachmentSet)
        Else
            vwContactAttachmentSet = New vwContactAttachmentDataSet()
            Fill(vwContactAttachmentSet)
            ' Merge copies the filled xAttachment table and its rows into the caller's set.
            dataSet.Merge(vwContactAttachmentSet)
            recordCount = 0
        End If
        Return recordCount
    End Function

    ''' <summary>
    ''' Paged form of the generic Fill, with the same typed-or-merge handling and the same need for
    ''' the cached ID parameter.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwContactAttachmentDataAdapter.FillPage
        Dim recordCount As Integer
        vwContactAttachmentSet = TryCast(dataSet, vwContactAttachmentDataSet)
        If Not (vwContactAttachmentSet Is Nothing) Then
            recordCount = FillPage(vwContactAttachmentSet, startRow, maxRows)
        Else
            vwContactAttachmentSet = New vwContactAttachmentDataSet()
            FillPage(vwContactAttachmentSet, startRow, maxRows)
            dataSet.Merge(vwContactAttachmentSet)
            recordCount = 0
        End If

        Return recordCount
    End Function

    ''' <summary>
    ''' Re-runs the keyed Fill with the ID parsed from the string form of the cached parameter's
    ''' value.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwContactAttachmentDataSet) As Integer Implements IvwContactAttachmentDataAdapter.Fill
        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, _
                    Integer.Parse(fillDataParameters(0).Value.ToString))
        Else
            ' Without a cached parameter there is no ID to query by, so the call is rejected.
            Throw New System.ArgumentException()
        End If

        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As vwContactAttachmentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwContactAttachmentDataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, _
                    Integer.Parse(fillDataParameters(0).Value.ToString), _
                    startRow, maxRows)


        Else
            Throw New System.ArgumentException()
        End If

        Return 0
    End Function

    Dim rowxAttachment As vwContactAttachmentDataSet.xAttachmentRow
    ''' <summary>
    ''' ID bound in executePrivate; Initialize resets it to 0 and the keyed fills then set it.
    ''' </summary>
    Dim AV8intCont As Integer
    ''' <summary>
    ''' Created once per adapter; Cleanup disposes it at the end of each fill and each count.
    ''' </summary>
    Dim dsDefault As DataStore = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager
    Dim connDefault As ReadWriteConnection
    Dim cmxAttachmentSelect1 As ReadWriteCommand
    Dim xAttachmentSelect1 As IDataReader
    Dim cmxAttachmentSelect2 As ReadWriteCommand
    Dim xAttachmentSelect2 As IDataReader
    Dim scmdbuf As String
    Dim m_RecordCount As Integer
    ''' <summary>
    ''' Per-row buffers: a value and a null flag for each column, written by the GetInt64 and
    ''' GetString calls.
    ''' </summary>
    Dim m_AttachmentID As Long
    Dim m_AttachmentTypeID As Long
    Dim m_WhereString As String
    Dim sWhereSep As String
    Dim m__AttachmentIDIsNull As Boolean
    Dim m__AttachmentTypeIDIsNull As Boolean
    Dim m__AttachmentFileNameIsNull As Boolean
    Dim m_AttachmentFileName As String


    ''' <summary>
    ''' Builds the query for the current filter, order and window, binds the ID and copies fetched
    ''' rows into vwContactAttachmentSet. A negative maxRows means no limit.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim recsProcessed As Integer
        Dim condBuffer As String
        Dim recordCount As Integer
        Dim rowRetrieved As Boolean

        ' filterString sits directly before the key condition, so the fragment from
        ' QueryHelper.AddFilterString must join with it. When no filter is set, the Nothing string
        ' concatenates as empty.
        condBuffer = " WHERE " + _
              filterString + _
              "  TM1.[AttachmentID] = @intContactAttachmentID"

        m_WhereString = condBuffer


        ' There are three query shapes: the first page uses TOP, later pages number rows with
        ' ROW_NUMBER and select a window, and unbounded fills use a plain select.
        If (maxRows >= 0) Then

            ' Get the page of rows we want
            If (startRow = 0) Then
                ' For example, maxRows 5 gives "SELECT TOP 5" followed by the columns, the WHERE
                ' text and the ORDER BY text.
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  TM1.[AttachmentID], " + _
                 "TM1.[AttachmentTypeID], " + _
                 "TM1.[AttachmentFileName]" + _
                               "  FROM [xAttachment] " + _
                          "TM1" + m_WhereString + orderString + ""
            Else
                ' Chooses " WHERE " when the trimmed where text is blank and " AND " otherwise;
                ' because the key condition is always present, the result here is " AND ".
                If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' The order clause sits inside OVER, so numbering follows Order. The window is
                ' 1-based: startRow 20 with maxRows 10 gives BETWEEN 21 AND 30. The outer SELECT *
                ' also returns DK_PAGENUM, but the loop reads only columns 0 to 2.
                scmdbuf = _
                " SELECT * FROM ( SELECT " + " " + _
                "TM1.[AttachmentID], " + _
                "TM1.[AttachmentTypeID], " + _
                "TM1.[AttachmentFileName], " + _
                "ROW_NUMBER() OVER " + _
                " ( " + orderString + " ) AS DK_PAGENUM " + _
                 "  FROM [xAttachment] TM1 " + _
                     m_WhereString + " ) AS DK_PAGE" + _
                             " WHERE " + _
                        "DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            ' Unbounded select: with maxRows -1, rowsFetched never equals maxRows, so every row is
            ' read.
            scmdbuf = "SELECT TM1.[AttachmentID], " + _
                     "TM1.[AttachmentTypeID], " + _
                     "TM1.[AttachmentFileName]" + _
                       " FROM [xAttachment] " + _
                  "TM1" + m_WhereString + orderString + " "

        End If
        cmxAttachmentSelect2 = connDefault.GetCommand(scmdbuf, False)
        If cmxAttachmentSelect2.IDbCommand.Parameters.Count = 0 Then
            cmxAttachmentSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intContactAttachmentID", DbType.Int32))
        End If
        cmxAttachmentSelect2.SetParameter(0, AV8intCont)
        cmxAttachmentSelect2.ErrorMask = cmxAttachmentSelect2.ErrorMask Or ErrorMask.NotFound
        xAttachmentSelect2 = cmxAttachmentSelect2.FetchData()
        Dim rowsFetched As Integer = 0
        ' Columns are read before Read is called, so FetchData leaves the reader on the first row
        ' and sets HasMoreRows. Read at the bottom of the loop advances the reader and refreshes
        ' the flag.
        While cmxAttachmentSelect2.HasMoreRows AndAlso rowsFetched <> maxRows
            m_AttachmentID = dsDefault.Db.GetInt64(xAttachmentSelect2, 0, m__AttachmentIDIsNull)
            m_AttachmentTypeID = dsDefault.Db.GetInt64(xAttachmentSelect2, 1, m__AttachmentTypeIDIsNull)
            m_AttachmentFileName = dsDefault.Db.GetString(xAttachmentSelect2, 2, m__AttachmentFileNameIsNull)
            ' row allocation
            rowxAttachment = vwContactAttachmentSet.xAttachment.NewxAttachmentRow()
            ' IIf evaluates both branches and boxes the value; when the null flag is set, the
            ' column gets DBNull instead of the buffer's leftover value.
            rowxAttachment.Item("AttachmentID") = IIf(m__AttachmentIDIsNull, System.Convert.DBNull, m_AttachmentID)
            rowxAttachment.Item("AttachmentTypeID") = IIf(m__AttachmentTypeIDIsNull, System.Convert.DBNull, m_AttachmentTypeID)
            rowxAttachment.Item("AttachmentFileName") = IIf(m__AttachmentFileNameIsNull, System.Convert.DBNull, m_AttachmentFileName)
            AddRowXattachment()
            rowsFetched += 1
            cmxAttachmentSelect2.HasMoreRows = xAttachmentSelect2.Read()

        End While

        xAttachmentSelect2.Close()


        Cleanup()
    End Sub

    ''' <summary>
    ''' Disposes the shared data store; callers invoke it from Finally blocks so it also runs on
    ''' failure.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges marks the added row Unchanged, so loaded rows don't appear as pending inserts.
    ''' </summary>
    Private Sub AddRowXattachment()

        vwContactAttachmentSet.xAttachment.AddxAttachmentRow(rowxAttachment)

        rowxAttachment.AcceptChanges()

    End Sub


    ''' <summary>
    ''' Keeps the raw condition for the getter and precomputes the SQL fragment that executePrivate
    ''' places before the key condition; it applies from the next fill.
    ''' </summary>
    Public Property Filter() As String Implements IvwContactAttachmentDataAdapter.Filter
        Get
            Return filterCondition

        End Get
        Set(ByVal Value As String)

            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Default order is a single ascending AttachmentID key; replacing Order changes both the ORDER
    ''' BY and the ROW_NUMBER numbering used for pages.
    ''' </summary>
    Private Sub Init_order_Xattachment()
        Order = New System.Collections.ArrayList()



        Order.Add(New OrderAttribute(Attribute.AttachmentID, True))

    End Sub

    ''' <summary>
    ''' Enum values index attributeNames, so the members and the array entries must stay in the same
    ''' order.
    ''' </summary>
    Public Enum Attribute
        AttachmentID
        AttachmentTypeID
        AttachmentFileName
    End Enum


    ''' <summary>
    ''' A sort key holds its column, its direction, and the column text looked up when it is
    ''' constructed; AttachmentTypeID (value 1) yields "TM1.[AttachmentTypeID]".
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
        End Sub
        ''' <summary>
        ''' The one-argument form defaults to ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
        End Sub
    End Class


    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CType(attribute, Integer))
    End Function
    Private Shared attributeNames As String() = New String() { _
                 "TM1.[AttachmentID]", _
                 "TM1.[AttachmentTypeID]", _
                 "TM1.[AttachmentFileName]" _
}

''' <summary>
''' Resets per-call state. When no transaction is assigned, it takes one from the thread's named
''' data slot, so fills on a thread that stored a transaction there join it.
''' </summary>
Private Sub Initialize()
    ''Set the resource Manager
    resourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())


    AV8intCont = 0
    scmdbuf = ""
    m_WhereString = ""

    m_RecordCount = 0
    sWhereSep = ""

    m__AttachmentIDIsNull = False
    m_AttachmentID = 0
    m__AttachmentTypeIDIsNull = False
    m_AttachmentTypeID = 0


    m__AttachmentFileNameIsNull = False
    m_AttachmentFileName = ""

    If Transaction Is Nothing Then
        Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
    End If

End Sub

End Class

''' <summary>
''' Forward-only reader over the adapter's unbounded query. Open returns the live reader, and the
''' caller must Close or Dispose this object to release the reader, the connection and the data
''' store.
''' </summary>
Public Class vwContactAttachmentDataReader
    Implements IDisposable


    Private daCurrentTransaction As IDbTransaction

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList

    Public Sub New()
        Init_order_Xattachment()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' Disposes what a previous Open left, then rebuilds the order strings and a new data store, so
    ''' the object can be opened again.
    ''' </summary>
    Private Sub init_reader()
        If Not m_Disposed AndAlso dsDefault IsNot Nothing Then
            Dispose()
        End If
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
        m_Closed = True
    End Sub
    Public Property Transaction() As IDbTransaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Private dsDefault As DataStore

    Dim connDefault As ReadWriteConnection
    Dim cmxAttachmentSelect3 As ReadWriteCommand
    Dim xAttachmentSelect3 As IDataReader
    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim m_Disposed As Boolean
    Dim m_Closed As Boolean
    ''' <summary>
    ''' Builds the filtered, ordered select for one ID, binds it and returns the executing reader;
    ''' no paging is applied.
    ''' </summary>
    Public Function Open(ByVal intContactAttachmentID As Integer) As IDataReader
        Me.init_reader()
        m_Closed = False
        Dim rowsFetched As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        m_WhereString = " WHERE " + _
              filterString + _
              "  TM1.[AttachmentID] = @intContactAttachmentID"
        scmdbuf = "SELECT TM1.[AttachmentID], " + _
                 "TM1.[AttachmentTypeID], " + _
                 "TM1.[AttachmentFileName]" + _
                   " FROM [xAttachment] " + _
              "TM1" + m_WhereString + " " + orderString + "  "
        cmxAttachmentSelect3 = connDefault.GetCommand(scmdbuf, False)
        If cmxAttachmentSelect3.IDbCommand.Parameters.Count = 0 Then
            cmxAttachmentSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intContactAttachmentID", DbType.Int32))
        End If
        cmxAttachmentSelect3.SetParameter(0, intContactAttachmentID)
        cmxAttachmentSelect3.ErrorMask = cmxAttachmentSelect3.ErrorMask Or ErrorMask.NotFound
        ' Uses Configuration.ReaderCommandBehavior when there is no transaction and the default
        ' behaviour when there is one.
        xAttachmentSelect3 = cmxAttachmentSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Open = xAttachmentSelect3
    End Function


    ''' <summary>
    ''' m_Disposed is set first, so repeated calls do nothing. The nested Finally blocks close the
    ''' connection and dispose the store even if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If xAttachmentSelect3 IsNot Nothing Then xAttachmentSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub


    Public Property Order() As System.Collections.ArrayList
        Get
            Order = orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' Same ORDER BY builder as the adapter's: " ORDER BY " for the first key, ", " between keys,
    ''' and " DESC" when a key's direction differs from AscendingOrder.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        ''/* begin generated 06 */
        Dim orderString As String = ""
        Dim orderPrefix As String = ""

        If (ListOrder.Count > 0) Then
            orderPrefix = " ORDER BY "
        End If
        Dim currentOrderAttribute As OrderAttribute

        For Each currentOrderAttribute In ListOrder
            If (currentOrderAttribute.OrderAttributeAscending = AscendingOrder) Then
                orderString += orderPrefix + " " + currentOrderAttribute.OrderAttributeString
            Else
                orderString += orderPrefix + " " + currentOrderAttribute.OrderAttributeString + " DESC"
            End If
            orderPrefix = ", "
        Next

        Return orderString
        ''/* end generated 06 */
    End Function


    ''' <summary>
    ''' Setting it computes the fragment that Open places before the key condition; it applies from
    ''' the next Open.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return filterCondition

        End Get
        Set(ByVal Value As String)

            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Xattachment()
        Order = New System.Collections.ArrayList()



        Order.Add(New OrderAttribute(Attribute.AttachmentID, True))

    End Sub

    ''' <summary>
    ''' Values index this class's attributeNames, so the two must stay aligned.
    ''' </summary>
    Public Enum Attribute
        AttachmentID
        AttachmentTypeID
        AttachmentFileName
    End Enum


    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, Integer))
        End Sub
    End Class

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CType(attribute, Integer))
    End Function
    Private Shared attributeNames As String() = New String() { _
                 "TM1.[AttachmentID]", _
                 "TM1.[AttachmentTypeID]", _
                 "TM1.[AttachmentFileName]" _
}


    ''' <summary>
    ''' Disposes the data store; Dispose calls it last.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Clears state and adopts the thread-slot transaction when none is set, before init_reader
    ''' creates the store and Open gets its connection.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False

        scmdbuf = ""
        m_WhereString = ""

        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

End Class
