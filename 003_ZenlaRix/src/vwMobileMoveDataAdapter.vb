' Loads rows of the eaMobileMove table whose asset number contains a given text into a typed
' vwMobileMoveDataSet, either all at once or one page at a time, and counts such rows. Every fill
' path ends in the typed Fill or FillPage that takes an asset number. That method resets state in
' Initialize, gets a connection on the current transaction, records the asset number through
' SetFillParameters and hands off to executePrivate, which builds the SELECT, reads the rows and
' adds them. The Order list and Filter text are shared state that shape every query built
' afterwards. Rows are only read; Update always throws.
Imports System
Imports System.Data.Common
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Text
Imports System.Resources
Imports System.Reflection
Imports System.Threading

Public Class vwMobileMoveDataAdapter
    Implements System.Data.IDataAdapter, IvwMobileMoveDataAdapter

#Region "Private Variables"

    ''' <summary>
    ''' The typed data set that executePrivate adds rows to; each Fill and FillPage overload sets it
    ''' before querying.
    ''' </summary>
    Private vwMobileMoveSet As vwMobileMoveDataSet

    ''' <summary>
    ''' Transaction passed to GetReadWriteConnection; when it is Nothing at fill time, Initialize
    ''' takes it from the thread data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' List of OrderAttribute objects that GetOrderString turns into the ORDER BY clause; an empty
    ''' list yields no clause.
    ''' </summary>
    Private orderArray As ArrayList
    ''' <summary>
    ''' Holds a single strAssetNo parameter, created lazily; its value is the asset number that the
    ''' parameterless Fill and FillPage overloads reuse.
    ''' </summary>
    Private fillDataParameters() As DbParameter
    Private roweaMobileMove As vwMobileMoveDataSet.eaMobileMoveRow
    Private m_RecordCount As Integer
    Private m_TopRowCount As Integer
    Private m_eaMobileMoveID As Long
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    ''' <summary>
    ''' Null flags set by the dsDefault.Db getters for each column of the current row; a set flag
    ''' makes the row store DBNull.
    ''' </summary>
    Private m__eaMobileMoveIDIsNull As Boolean
    Private m__eaMobileMoveAssetNoIsNull As Boolean
    Private m__eaMobileMoveSiteCodeIsNull As Boolean
    Private m__eaMobileMoveLocationCodeIsNull As Boolean
    ''' <summary>
    ''' Asset number of the current fill, read by executePrivate for its parameter and passed to
    ''' GetInternalRecordCount when paging.
    ''' </summary>
    Private AV8strAsse As String
    Private lV8strAsse As String
    Private m_eaMobileMoveAssetNo As String
    Private m_eaMobileMoveSiteCode As String
    Private m_eaMobileMoveLocationCode As String
    Private dsDefault As DataStore
    Private resourceManagerDefault As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmeaMobileMoveSelect1 As ReadWriteCommand
    Private eaMobileMoveSelect1 As System.Data.IDataReader
    Private cmeaMobileMoveSelect2 As ReadWriteCommand
    Private eaMobileMoveSelect2 As System.Data.IDataReader
#End Region

#Region "Properties"

    Public Property Transaction() As Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' An attribute whose direction matches AscendingOrder is written plain, otherwise with DESC,
    ''' so passing False flips every direction. Example: AssetNo ascending then ID descending gives
    ''' " ORDER BY  TM1.[eaMobileMoveAssetNo],  TM1.[eaMobileMoveID] DESC" for True and " ORDER BY
    ''' TM1.[eaMobileMoveAssetNo] DESC,  TM1.[eaMobileMoveID]" for False. An empty list returns an
    ''' empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim orderAttr As OrderAttribute
        Dim orderStr As String = ""
        Dim ord As String = ""

        If ListOrder.Count > 0 Then
            ord = " ORDER BY "
        End If
        For Each orderAttr In ListOrder
            If orderAttr.OrderAttributeAscending = AscendingOrder Then
                orderStr &= (ord & " " & orderAttr.OrderAttributeString)
            Else
                orderStr &= (ord & " " & orderAttr.OrderAttributeString & " DESC")
            End If
            ord = ", "
        Next
        Return orderStr

    End Function

#End Region

#Region "Constructor"

    ''' <summary>
    ''' The data store targets SQL Server through System.Data.SqlClient with the configured
    ''' connection string. Order starts empty, so both order strings are empty until a caller sets
    ''' Order; the Fill methods rebuild them on every call.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Eamobilemove()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

#End Region

#Region "DataAdapter behavior"

    ''' <summary>
    ''' The getter always reports Passthrough and the setter discards the value; MissingSchemaAction
    ''' below behaves the same way with Ignore.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As Data.MissingMappingAction)
            ' NotSupported
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As Data.MissingSchemaAction)
            ' NotSupported
        End Set
    End Property

    ''' <summary>
    ''' A new, empty collection is returned on each get, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Returns the data set's existing tables unchanged; no schema is read from the database.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dt As DataTable()
        ReDim dt(dataSet.Tables.Count - 1)
        dataSet.Tables.CopyTo(dt, 0)
        Return dt
    End Function

    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' Any call throws, since rows are never written back through this adapter.
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' Creates the parameter on the first call and caches it; later calls return the same array.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim parameter As DbParameter = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
            parameter.ParameterName = "strAssetNo"
            parameter.DbType = System.Data.DbType.String
            fillDataParameters = New DbParameter() {parameter}
        End If
        Return fillDataParameters
    End Function


    Private Sub SetFillParameters(ByVal strAssetNo As String)
        ' The first call creates the parameter; every call stores strAssetNo in it.
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If

        fillDataParameters(0).Value = strAssetNo
    End Sub
#End Region

#Region "Fill"
    ''' <summary>
    ''' Runs the query with no row limit (maxRows -1) and always returns 0, not the number of rows
    ''' loaded. Cleanup in Finally disposes the data store even when the query fails.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwMobileMoveDataSet, ByVal strAssetNo As String) As Integer Implements IvwMobileMoveDataAdapter.Fill

        Initialize()

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwMobileMoveSet = dataSet

        ' The asset number goes both into the fill parameter, for later parameterless fills, and
        ' into AV8strAsse, which executePrivate reads.
        SetFillParameters(strAssetNo)

        AV8strAsse = strAssetNo
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' Loads up to maxRows rows after skipping the first startRow matches; executePrivate chooses
    ''' the page. Returns 0.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwMobileMoveDataSet, ByVal strAssetNo As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMobileMoveDataAdapter.FillPage

        Initialize()

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwMobileMoveSet = dataSet

        SetFillParameters(strAssetNo)

        AV8strAsse = strAssetNo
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
    ''' Counts the matches for strAssetNo. It also stores strAssetNo for the parameterless fill
    ''' overloads.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strAssetNo As String) As Integer Implements IvwMobileMoveDataAdapter.GetRecordCount
        Try
            SetFillParameters(strAssetNo)
            Return GetInternalRecordCount(strAssetNo)
        Finally
            Cleanup()
        End Try


    End Function

    ''' <summary>
    ''' Runs SELECT COUNT(*) with only the asset-number condition, so the Filter text plays no part
    ''' here. A DBNull result counts as 0. It takes its own connection from dsDefault into
    ''' connDefault, so GetRecordCount works without a prior Fill.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal strAssetNo As String) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim sWhere As String
        sWhere = " WHERE [eaMobileMoveAssetNo] like '%' + @strAssetNo + '%'"
        scmdbuf = "SELECT COUNT(*) " _
                  & "FROM [eaMobileMove]" _
                  & sWhere _
                  & "  "
        cmeaMobileMoveSelect1 = connDefault.GetCommand(scmdbuf, False)

        ' The parameter is added only when the command has none, so a command that already carries
        ' it doesn't get a second one.
        If cmeaMobileMoveSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileMoveSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter(
                 "@strAssetNo", DbType.String, 50))
        End If
        ' The asset number is right-trimmed and padded with % to the 50-character parameter size;
        ' e.g. "A12 " becomes "A12" followed by 47 % signs, which the surrounding '%' wildcards
        ' then enclose.
        lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
        cmeaMobileMoveSelect1.SetParameter(0, lV8strAsse)


        cmeaMobileMoveSelect1.ErrorMask = cmeaMobileMoveSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        eaMobileMoveSelect1 = cmeaMobileMoveSelect1.FetchData

        If eaMobileMoveSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaMobileMoveSelect1.GetInt32(0)
        End If

        eaMobileMoveSelect1.Close()
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' A vwMobileMoveDataSet is filled directly; any other DataSet is filled through a new typed
    ''' set whose rows are then merged into it. With Nothing the typed set is filled and dropped.
    ''' The asset number comes from the last SetFillParameters call.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwMobileMoveDataAdapter.Fill
        vwMobileMoveSet = TryCast(dataSet, vwMobileMoveDataSet)

        If Not vwMobileMoveSet Is Nothing Then
            Return Fill(vwMobileMoveSet)
        Else
            vwMobileMoveSet = New vwMobileMoveDataSet
            Fill(vwMobileMoveSet)

            If dataSet IsNot Nothing Then dataSet.Merge(vwMobileMoveSet)

            Return 0
        End If

    End Function

    ''' <summary>
    ''' Same routing as the untyped Fill, but for one page of rows.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMobileMoveDataAdapter.FillPage
        vwMobileMoveSet = TryCast(dataSet, vwMobileMoveDataSet)

        If Not vwMobileMoveSet Is Nothing Then
            Return FillPage(vwMobileMoveSet, startRow, maxRows)
        Else
            vwMobileMoveSet = New vwMobileMoveDataSet
            FillPage(vwMobileMoveSet, startRow, maxRows)

            If dataSet IsNot Nothing Then dataSet.Merge(vwMobileMoveSet)

            Return 0
        End If

    End Function

    ''' <summary>
    ''' Reuses the asset number stored by an earlier Fill, FillPage or GetRecordCount call; if no
    ''' fill parameter exists yet, it throws ArgumentException.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwMobileMoveDataSet) As Integer Implements IvwMobileMoveDataAdapter.Fill

        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, fillDataParameters(0).Value.ToString)
        Else
            Throw New ArgumentException()
        End If

        Return 0

    End Function

    Public Overridable Function FillPage(ByVal dataSet As vwMobileMoveDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMobileMoveDataAdapter.FillPage

        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString, startRow, maxRows)
        Else
            Throw New ArgumentException()
        End If

        Return 0

    End Function


    ''' <summary>
    ''' Builds one of three SELECTs: all matching rows when maxRows is below 0, a TOP maxRows query
    ''' when startRow is 0, and otherwise a nested TOP / NOT IN query that skips the first startRow
    ''' IDs. It then reads the rows into vwMobileMoveSet and disposes the data store through
    ''' Cleanup.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim RowCount As Integer

        ' The filter text converted by the Filter setter is placed between WHERE and the
        ' asset-number condition.
        m_WhereString = " WHERE " & filterString & "  TM1.[eaMobileMoveAssetNo] like '%' + @strAssetNo + '%'"

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[eaMobileMoveID], TM1.[eaMobileMoveAssetNo], TM1.[eaMobileMoveSiteCode], TM1.[eaMobileMoveLocationCode] " _
                          & "FROM [eaMobileMove] TM1" _
                          & m_WhereString _
                          & orderString _
                          & ""
            ElseIf m_WhereString.TrimEnd(New Char() {" "c}) = "".TrimEnd(New Char() {" "c}) Then
                sWhereSep = " WHERE "
                RowCount = GetInternalRecordCount(AV8strAsse)
                ' m_TopRowCount is how many rows the page can hold given the total. With 25
                ' matches, startRow 20 and maxRows 10: 25 < 30 but 25 >= 20, so it is 5. With
                ' startRow 30 it is 0, and the method returns without querying or adding rows. The
                ' query itself still asks for TOP maxRows.
                m_TopRowCount = IIf(RowCount >= startRow + maxRows, maxRows, IIf(RowCount >= startRow, RowCount - startRow, 0))
                If m_TopRowCount = 0 Then Exit Sub


                ' The innermost subquery takes the first startRow IDs, the middle one takes the
                ' next maxRows IDs not among them, and the outer query fetches those rows. Each
                ' level is sorted by orderString, so startRow 20 and maxRows 10 give matches 21 to
                ' 30.
                scmdbuf = "SELECT TM1.[eaMobileMoveID], TM1.[eaMobileMoveAssetNo], TM1.[eaMobileMoveSiteCode], TM1.[eaMobileMoveLocationCode] " _
                          & "FROM [eaMobileMove] TM1 " _
                          & "WHERE TM1.[eaMobileMoveID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[eaMobileMoveID]  " _
                          & "FROM [eaMobileMove] TM1" _
                          & m_WhereString & sWhereSep & "TM1.[eaMobileMoveID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[eaMobileMoveID]  " _
                          & "FROM [eaMobileMove] TM1" _
                          & m_WhereString _
                          & orderString _
                          & ")" _
                          & orderString _
                          & ")" _
                          & orderString _
                          & ""
            Else
                sWhereSep = " AND "
                RowCount = GetInternalRecordCount(AV8strAsse)
                m_TopRowCount = IIf(RowCount >= startRow + maxRows, maxRows, IIf(RowCount >= startRow, RowCount - startRow, 0))
                If m_TopRowCount = 0 Then Exit Sub


                scmdbuf = "SELECT TM1.[eaMobileMoveID], TM1.[eaMobileMoveAssetNo], TM1.[eaMobileMoveSiteCode], TM1.[eaMobileMoveLocationCode] " _
                          & "FROM [eaMobileMove] TM1 " _
                          & "WHERE TM1.[eaMobileMoveID] IN ( SELECT TOP " & maxRows.ToString() & " TM1.[eaMobileMoveID]  " _
                          & "FROM [eaMobileMove] TM1" _
                          & m_WhereString & sWhereSep & "TM1.[eaMobileMoveID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[eaMobileMoveID]  " _
                          & "FROM [eaMobileMove] TM1" _
                          & m_WhereString _
                          & orderString _
                          & ")" _
                          & orderString _
                          & ")" _
                          & orderString _
                          & ""
            End If
        Else
            ' No limit: every matching row, sorted by orderString when Order is not empty.
            scmdbuf = "SELECT TM1.[eaMobileMoveID], TM1.[eaMobileMoveAssetNo], TM1.[eaMobileMoveSiteCode], TM1.[eaMobileMoveLocationCode] " _
                      & "FROM [eaMobileMove] TM1" _
                      & m_WhereString _
                      & orderString _
                      & " "
        End If
        cmeaMobileMoveSelect2 = connDefault.GetCommand(scmdbuf, False)

        If cmeaMobileMoveSelect2.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileMoveSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter(
                 "@strAssetNo", DbType.String, 50))
        End If
        lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(AV8strAsse), 50, "%")
        cmeaMobileMoveSelect2.SetParameter(0, lV8strAsse)


        cmeaMobileMoveSelect2.ErrorMask = cmeaMobileMoveSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        eaMobileMoveSelect2 = cmeaMobileMoveSelect2.FetchData

        Dim index As Integer = 0

        ' index counts the rows added. With maxRows -1 it never equals maxRows, so the loop runs
        ' until the reader is exhausted; a page stops after maxRows rows.
        While cmeaMobileMoveSelect2.HasMoreRows AndAlso index <> maxRows
            m_eaMobileMoveID = dsDefault.Db.GetInt64(eaMobileMoveSelect2, 0, m__eaMobileMoveIDIsNull)

            m_eaMobileMoveAssetNo = dsDefault.Db.GetString(eaMobileMoveSelect2, 1, m__eaMobileMoveAssetNoIsNull)

            m_eaMobileMoveSiteCode = dsDefault.Db.GetString(eaMobileMoveSelect2, 2, m__eaMobileMoveSiteCodeIsNull)

            m_eaMobileMoveLocationCode = dsDefault.Db.GetString(eaMobileMoveSelect2, 3, m__eaMobileMoveLocationCodeIsNull)

            roweaMobileMove = vwMobileMoveSet.eaMobileMove.NeweaMobileMoveRow()

            ' A column whose null flag is set is stored as DBNull rather than the field's value.
            roweaMobileMove("eaMobileMoveID") = IIf(m__eaMobileMoveIDIsNull, Convert.DBNull, m_eaMobileMoveID)
            roweaMobileMove("eaMobileMoveAssetNo") = IIf(m__eaMobileMoveAssetNoIsNull, Convert.DBNull, m_eaMobileMoveAssetNo)
            roweaMobileMove("eaMobileMoveSiteCode") = IIf(m__eaMobileMoveSiteCodeIsNull, Convert.DBNull, m_eaMobileMoveSiteCode)
            roweaMobileMove("eaMobileMoveLocationCode") = IIf(m__eaMobileMoveLocationCodeIsNull, Convert.DBNull, m_eaMobileMoveLocationCode)

            AddRowEamobilemove()

            index = index + 1
            ' HasMoreRows follows Read so the loop sees the end of the results.
            cmeaMobileMoveSelect2.HasMoreRows = eaMobileMoveSelect2.Read
        End While

        eaMobileMoveSelect2.Close()
        ' Disposes dsDefault here; the calling Fill or FillPage calls Cleanup again in its
        ' Finally.
        Cleanup()

    End Sub

    Protected Sub Cleanup()

        dsDefault.Dispose()
    End Sub

    Private Sub AddRowEamobilemove()

        vwMobileMoveSet.eaMobileMove.AddeaMobileMoveRow(roweaMobileMove)
        ' AcceptChanges marks each added row Unchanged, so the filled set holds no pending
        ' inserts.
        roweaMobileMove.AcceptChanges()

    End Sub

#End Region

#Region "Filter"

    ''' <summary>
    ''' Setting Filter stores the raw condition and its QueryHelper.AddFilterString form. Only the
    ''' converted text enters executePrivate's WHERE clause, and GetInternalRecordCount ignores it.
    ''' </summary>
    Public Property Filter() As String Implements IvwMobileMoveDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

#End Region

#Region "Order"

    Private Sub Init_order_Eamobilemove()

        Order = New ArrayList()

    End Sub

#End Region

#Region "Attributes names"
    ''' <summary>
    ''' Column expressions indexed by Attribute values, so the entries must stay in the same order
    ''' as the enum members.
    ''' </summary>
    Private Shared attributeNames() As String = {
    "TM1.[eaMobileMoveID]",
    "TM1.[eaMobileMoveAssetNo]",
    "TM1.[eaMobileMoveSiteCode]",
    "TM1.[eaMobileMoveLocationCode]"
    }
    Public Enum Attribute
        eaMobileMoveID
        eaMobileMoveAssetNo
        eaMobileMoveSiteCode
        eaMobileMoveLocationCode
    End Enum



    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' One sort key for the Order list: the column, its direction, and the SQL column text taken
    ''' from attributeNames. The one-argument constructor sorts ascending.
    ''' </summary>
    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

#End Region

#Region "Initialize/Cleanup"

    ''' <summary>
    ''' Resets the per-fill fields before each Fill or FillPage. The transaction is read from the
    ''' thread slot only when none is set; once assigned, it stays until the Transaction property is
    ''' changed.
    ''' </summary>
    Private Sub Initialize()
        resourceManagerDefault = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())

        AV8strAsse = ""
        scmdbuf = ""
        m_WhereString = ""
        lV8strAsse = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0

        m__eaMobileMoveIDIsNull = False
        m_eaMobileMoveID = 0
        m__eaMobileMoveAssetNoIsNull = False
        m_eaMobileMoveAssetNo = ""
        m__eaMobileMoveSiteCodeIsNull = False
        m_eaMobileMoveSiteCode = ""
        m__eaMobileMoveLocationCodeIsNull = False
        m_eaMobileMoveLocationCode = ""

        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), Data.IDbTransaction)
        End If

    End Sub

#End Region

End Class
