' Loads rows of the xStatus table whose StatusName contains a search string into the xStatus table
' of a vwStatusDataSet, either all at once or a page at a time, and can count the matching rows.
' Each typed Fill or FillPage resets scratch state through Initialize, stores the search text in
' the single fill parameter, rebuilds the ORDER BY text from Order, and hands off to
' executePrivate, which builds the SQL, reads the rows and adds them as unchanged rows. The
' IDataAdapter overloads reuse the last stored search text, merging through a temporary typed set
' when given a plain DataSet. Update throws unconditionally, so nothing is written back.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data.Common

Public Class vwStatusDataAdapter
    Implements System.Data.IDataAdapter
    Implements IvwStatusDataAdapter

    Private vwStatusSet As vwStatusDataSet
    ''' <summary>
    ''' When left Nothing, Initialize fills this from the thread's named transaction slot on the
    ''' next Fill or FillPage; a value set through Transaction takes precedence.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction ' Set to nothing if we don't want a transaction
    Private filterCondition As String
    ''' <summary>
    ''' Output of QueryHelper.AddFilterString for the current Filter; executePrivate places it right
    ''' after " WHERE " and before the name condition.
    ''' </summary>
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList
    ''' <summary>
    ''' Holds one parameter, strStatus, created lazily by GetFillParameters; its Value keeps the
    ''' last search text so the Fill overloads without a string can repeat that search.
    ''' </summary>
    Private fillDataParameters() As DbParameter ' Parameters for the Fill select statement

    Private rowxStatus As vwStatusDataSet.xStatusRow



    Private m_RecordCount As Integer
    Private m_StatusID As Long
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    Private m__StatusIDIsNull As Boolean
    Private m__StatusNameIsNull As Boolean
    ''' <summary>
    ''' Search text of the current fill; executePrivate reads this field instead of taking an
    ''' argument, so it must be set before that call.
    ''' </summary>
    Private AV8strStat As String
    Private lV8strStat As String
    Private m_StatusName As String
    ''' <summary>
    ''' Created once in the constructor and disposed by Cleanup after each fill or count.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    Private connDefault As ReadWriteConnection

    Private cmxStatusSelect1 As ReadWriteCommand
    Private xStatusSelect1 As System.Data.IDataReader


    Private cmxStatusSelect2 As ReadWriteCommand
    Private xStatusSelect2 As System.Data.IDataReader


    Public Sub New()
        MyBase.New()

        ' Init attributes
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, _
                                "System.Data.SqlClient", _
                                Configuration.ConnectionString, _
                                DeklaritTransaction.TransactionSlotName)

        ' Sets the default order and its SQL text so the adapter can be used before Order is
        ' changed.
        Init_order_Xstatus()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)


    End Sub


    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As System.Data.IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Turns the Order list into SQL text, e.g. one ascending StatusName entry gives " ORDER BY
    ''' TM1.[StatusName]"; items after the first are joined with ", ".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim sOrderString As String = ""
        Dim sSep As String = ""

        ' An empty list leaves sSep empty and returns "", so queries get no ORDER BY at all.
        If ListOrder.Count > 0 Then sSep = " ORDER BY "

        For Each order As OrderAttribute In ListOrder
            ' An entry gets DESC whenever its own direction differs from AscendingOrder, so
            ' passing False flips every entry: ascending StatusName becomes " ORDER BY
            ' TM1.[StatusName] DESC".
            If order.OrderAttributeAscending = AscendingOrder Then
                sOrderString += sSep + " " + order.OrderAttributeString
            Else
                sOrderString += sSep + " " + order.OrderAttributeString + " DESC"
            End If
            sSep = ", "
        Next

        Return sOrderString
    End Function

    ' Implements System.Data.IDataAdapter
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' The setter discards its value, so the getter returns Passthrough whatever a caller
            ' assigns.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ' Implements System.Data.IDataAdapter
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            ' The setter discards its value, so the getter returns Ignore whatever a caller
            ' assigns.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ' Implements System.Data.IDataAdapter
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on each get, so mappings added to it are not
            ' kept.
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    ' Implements System.Data.IDataAdapter
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        ' Returns the tables already in the given set without touching the database; schemaType is
        ' not used.
        Dim ret(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(ret, 0)
        Return ret
    End Function

    ' Implements System.Data.IDataAdapter
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        Throw New System.InvalidOperationException()
    End Function


    ' Implements System.Data.IDataAdapter
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' Built on first use from the SqlClient provider factory; its Value stays Nothing until
        ' SetFillParameters or the caller assigns it.
        If fillDataParameters Is Nothing Then
            Dim param0 As DbParameter = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
            param0.ParameterName = "strStatus"
            param0.DbType = DbType.String
            fillDataParameters = New DbParameter() {param0}
        End If
        Return fillDataParameters
    End Function

    Private Sub SetFillParameters(ByVal strStatus As String)
        If fillDataParameters Is Nothing Then
            Me.GetFillParameters()
        End If
        ' Storing the text here lets a later Fill or FillPage without a string run the same
        ' search.
        fillDataParameters(0).Value = strStatus
    End Sub


    Public Overridable Function Fill(ByVal dataSet As vwStatusDataSet, ByVal strStatus As String) As Integer Implements IvwStatusDataAdapter.Fill
        ' Init Database fetch stuff     
        Initialize()
        ' Initialize has just resolved the transaction, so the connection joins the thread's
        ' transaction when one is present.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwStatusSet = dataSet

        SetFillParameters(strStatus)


        ' Useful when subclassing
        AV8strStat = strStatus

        ' Recomputed on every call because Order may have been replaced or edited since
        ' construction.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            ' startRow 0 with maxRows -1 selects the whole result with no TOP, and the row loop in
            ' executePrivate never reaches -1.
            executePrivate(0, -1)
        Finally
            ' Runs even when the query throws, so the data store is disposed on every exit.
            Cleanup()
        End Try


        ' The result is 0 on every path, not the number of rows loaded.
        Return 0 ' return value of 0 added
    End Function

    Public Overridable Function FillPage(ByVal dataSet As vwStatusDataSet, ByVal strStatus As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwStatusDataAdapter.FillPage
        ' Init Database fetch stuff     
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwStatusSet = dataSet

        SetFillParameters(strStatus)


        ' Useful when subclassing
        AV8strStat = strStatus

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            ' Same steps as Fill, but the row range is passed through to executePrivate for
            ' paging.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try


        Return 0 ' return value of 0 added
    End Function


    ''' <summary>
    ''' Unlike Fill this does not run Initialize, so it uses whatever Transaction already holds.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strStatus As String) As Integer Implements IvwStatusDataAdapter.GetRecordCount
        Try
            SetFillParameters(strStatus)
            Return GetInternalRecordCount(strStatus)
        Finally
            Cleanup()
        End Try


    End Function


    Private Function GetInternalRecordCount(ByVal strStatus As String) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' where and from
        Dim from_where_part0 As String
        ' Same name match as executePrivate, written against the unaliased table.
        from_where_part0 = " WHERE [StatusName] like '%' + @strStatus + '%'"

        ' Create SQL Command
        scmdbuf = "SELECT COUNT(*) FROM [xStatus]" + from_where_part0 + "  "

        cmxStatusSelect1 = connDefault.GetCommand(scmdbuf, False)

        ' The parameter is added only when the command has none, so a command returned with its
        ' parameter already in place does not get a second one.
        If cmxStatusSelect1.IDbCommand.Parameters.Count = 0 Then
            cmxStatusSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strStatus", DbType.String, 50))
        End If

        ' Example: "Open " is trimmed to "Open" and padded with 46 % signs; trailing % are
        ' wildcards, so with the surrounding '%' the pattern matches any StatusName containing
        ' "Open".
        lV8strStat = StringUtil.PadRight(StringUtil.RTrim(strStatus), 50, "%")

        cmxStatusSelect1.SetParameter(0, lV8strStat)
        cmxStatusSelect1.ErrorMask = cmxStatusSelect1.ErrorMask Or ErrorMask.NotFound

        xStatusSelect1 = cmxStatusSelect1.FetchData

        ' A NULL count is reported as 0.
        If xStatusSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = xStatusSelect1.GetInt32(0)
        End If
        xStatusSelect1.Close()

        Return m_RecordCount
    End Function

    ' Implements System.Data.IDataAdapter
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwStatusDataAdapter.Fill
        ' A typed set is filled directly; any other DataSet goes through a temporary typed set
        ' that is merged in afterwards.
        vwStatusSet = TryCast(dataSet, vwStatusDataSet)

        If Not vwStatusSet Is Nothing Then
            ' Delegates to the typed overload, which repeats the last stored search and throws
            ' ArgumentException if no fill parameter exists yet.
            Return Fill(vwStatusSet)
        End If

        ' Create a temporary dataset to retrieve the parameterized values
        vwStatusSet = New vwStatusDataSet()
        ' The temporary set is filled with the stored search text before its rows are merged into
        ' the caller's set.
        Fill(vwStatusSet)

        ' Merge the values to the actual dataset
        dataSet.Merge(vwStatusSet)

        Return 0 ' return value of 0 added
    End Function


    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwStatusDataAdapter.FillPage
        ' Same typed-or-merge routing as Fill(DataSet), keeping the page bounds.
        vwStatusSet = TryCast(dataSet, vwStatusDataSet)

        If Not vwStatusSet Is Nothing Then
            Return FillPage(vwStatusSet, startRow, maxRows)
        End If

        ' Create a temporary dataset to retrieve the parameterized values
        vwStatusSet = New vwStatusDataSet()
        FillPage(vwStatusSet, startRow, maxRows)

        ' Merge the values to the actual dataset
        dataSet.Merge(vwStatusSet)

        Return 0 ' return value of 0 added
    End Function


    Public Overridable Function Fill(ByVal dataSet As vwStatusDataSet) As Integer Implements IvwStatusDataAdapter.Fill
        ' Convert.ToString turns a Nothing Value into "", which after padding matches every
        ' non-null StatusName.
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, Convert.ToString(fillDataParameters(0).Value))
        Else
            Throw New ArgumentException()
        End If


        Return 0 ' return value of 0 added
    End Function

    Public Overridable Function FillPage(ByVal dataSet As vwStatusDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwStatusDataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, Convert.ToString(fillDataParameters(0).Value), startRow, maxRows)
        Else
            Throw New ArgumentException()
        End If


        Return 0 ' return value of 0 added
    End Function


    ''' <summary>
    ''' Expects connDefault, vwStatusSet, AV8strStat and orderString to be set by the caller;
    ''' maxRows below 0 means no row limit.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)


        ' where and from
        m_WhereString = " WHERE " + filterString + "  TM1.[StatusName] like '%' + @strStatus + '%'"


        ' A non-negative maxRows limits the rows; otherwise the plain query with the order clause
        ' is used.
        If maxRows >= 0 Then

            ' startRow 0 uses TOP maxRows, e.g. TOP 10. Any other start wraps the query with
            ' ROW_NUMBER over orderString and keeps DK_PAGENUM from startRow+1 to
            ' startRow+maxRows, so startRow 20 with maxRows 10 gives rows 21 to 30; SQL Server
            ' needs an ORDER BY inside OVER, so Order must not be empty for those pages.
            If startRow = 0 Then
                ' Build the SQL Query using Top for max rows (topCount), where and order by clauses        
                scmdbuf = ("SELECT TOP " + maxRows.ToString + "  TM1.[StatusID], TM1.[StatusName] " + _
                         " FROM [xStatus] TM1" + m_WhereString + orderString)
            Else
                If m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c) Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If

                ' Execute using pages
                scmdbuf = " SELECT * FROM ( " + _
                          "SELECT " + _
                          " TM1.[StatusID], TM1.[StatusName], ROW_NUMBER() OVER " + _
                          " ( " + orderString + " ) AS DK_PAGENUM " + _
                          "  FROM [xStatus] TM1 " + m_WhereString + " ) AS DK_PAGE WHERE " + _
                          "DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
            End If
        Else
            ' Build the SQL Query using where and order by clauses only
            scmdbuf = ("SELECT TM1.[StatusID], TM1.[StatusName] FROM [xStatus] TM1" + m_WhereString + orderString) + " "
        End If

        cmxStatusSelect2 = connDefault.GetCommand(scmdbuf, False)

        If cmxStatusSelect2.IDbCommand.Parameters.Count = 0 Then
            cmxStatusSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strStatus", DbType.String, 50))
        End If

        ' Same trim-and-pad as the count query, applied to the text stored in AV8strStat.
        lV8strStat = StringUtil.PadRight(StringUtil.RTrim(AV8strStat), 50, "%")

        cmxStatusSelect2.SetParameter(0, lV8strStat)
        cmxStatusSelect2.ErrorMask = cmxStatusSelect2.ErrorMask Or ErrorMask.NotFound

        xStatusSelect2 = cmxStatusSelect2.FetchData

        Dim r As Integer = 0
        ' Stops after maxRows rows; with maxRows -1 the counter never matches, so every row is
        ' read, and maxRows 0 adds none.
        While (cmxStatusSelect2.HasMoreRows AndAlso (r <> maxRows))

            ' The IsNull flags are filled by these reads and decide below whether a column is
            ' stored as DBNull.
            m_StatusID = dsDefault.Db.GetInt64(xStatusSelect2, 0, m__StatusIDIsNull)
            m_StatusName = dsDefault.Db.GetString(xStatusSelect2, 1, m__StatusNameIsNull)

            rowxStatus = vwStatusSet.xStatus.NewxStatusRow

            ' IIf evaluates both branches, then stores DBNull.Value for a NULL column and the read
            ' value otherwise.
            rowxStatus("StatusID") = IIf(m__StatusIDIsNull, DBNull.Value, m_StatusID)
            rowxStatus("StatusName") = IIf(m__StatusNameIsNull, DBNull.Value, m_StatusName)
            AddRowXstatus()

            r = r + 1
            ' The result of Read decides whether the loop runs again.
            cmxStatusSelect2.HasMoreRows = xStatusSelect2.Read()
        End While
        xStatusSelect2.Close()
        ' Disposes the data store here; the callers' Finally blocks call Cleanup again afterwards.
        Cleanup()
    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub


    Private Sub AddRowXstatus()
        vwStatusSet.xStatus.AddxStatusRow(rowxStatus)
        ' Marks the loaded row Unchanged, so it is not reported as a new row to change tracking.
        rowxStatus.AcceptChanges()
    End Sub

    Public Property Filter() As String Implements IvwStatusDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The helper output is cached so each query can splice it in without recomputing it.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Xstatus()
        Order = New System.Collections.ArrayList()
        ' The default sort is StatusName ascending.
        Order.Add(New OrderAttribute(Attribute.StatusName, True))
    End Sub

    Public Enum Attribute
        StatusID
        StatusName
    End Enum

    ''' <summary>
    ''' Indexed by the Attribute enum value, so the order of entries must match the order of the
    ''' enum members.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[StatusID]", "TM1.[StatusName]"}

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending

            ' The SQL column text is fixed when the attribute is constructed.
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            ' The one-argument form sorts ascending.
            OrderAttributeAscending = True

            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        AV8strStat = ""
        scmdbuf = ""
        m_WhereString = ""

        lV8strStat = ""

        m_RecordCount = 0
        sWhereSep = ""

        m__StatusIDIsNull = False
        m_StatusID = 0


        m__StatusNameIsNull = False
        m_StatusName = ""

        ' Picks up a transaction stored in the thread's named data slot when none was set on the
        ' adapter.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If

    End Sub


End Class
