' Loads rows of the eaCondition table into a typed vwConditionDataSet, either all at once or one
' page at a time, and counts matching rows. Rows are filtered by a description substring and an
' active flag. Every Fill and FillPage overload ends in the typed overload that takes explicit
' arguments. That overload resets state through Initialize, opens a connection on the current
' transaction, rebuilds the ORDER BY text from Order, and runs executePrivate. Query text,
' parameter values and the row being built are instance fields shared by these methods. The
' overloads without filter arguments reuse the values stored by the last SetFillParameters call,
' and Update isn't supported.
Imports System.Resources
Imports System.Reflection
Imports System.Data.Common
Imports Deklarit.Data
Imports Deklarit.Utils

Public Class vwConditionDataAdapter
    Implements IDataAdapter, IvwConditionDataAdapter
    ''' <summary>
    ''' Pairs a column with a sort direction. Both constructors look up the column's SQL text in the
    ''' shared attributeNames array, using the enum's integer value as the index, so the enum and
    ''' the array must list columns in the same order.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            Me.OrderAttributeName = CType(attributeName, Attribute)
            Me.OrderAttributeAscending = ascending
            OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

        Public Sub New(ByVal attributeName As Attribute)
            Me.OrderAttributeName = CType(attributeName, Attribute)
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    ''' <summary>
    ''' Each member's integer value is an index into attributeNames: ConditionID is 0,
    ''' ConditionDescription is 1 and ConditionIsActive is 2.
    ''' </summary>
    Public Enum Attribute
        ConditionID
        ConditionDescription
        ConditionIsActive
    End Enum

    Dim vwConditionSet As vwConditionDataSet
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String

    Private orderArray As ArrayList

    Private fillDataParameters As DbParameter()

    Private roweaCondition As vwConditionDataSet.eaConditionRow

    Private m_RecordCount As Integer

    Private m_TopRowCount As Integer
    Private m_ConditionID As Long
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    Private AV9boolIsA As Boolean
    Private m__ConditionIDIsNull As Boolean
    Private m__ConditionDescriptionIsNull As Boolean
    Private m__ConditionIsActiveIsNull As Boolean
    Private m_ConditionIsActive As Boolean
    Private AV8strDesc As String
    Private lV8strDesc As String
    Private m_ConditionDescription As String


    ''' <summary>
    ''' One DataStore per adapter, created when the adapter is constructed. It targets SQL Server
    ''' through the System.Data.SqlClient provider with the configured connection string and the
    ''' same thread slot name that Initialize reads the ambient transaction from.
    ''' </summary>
    Dim dsDefault As New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Dim defaultResourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager
    Dim connDefault As ReadWriteConnection
    Dim cmeaConditionSelect1 As ReadWriteCommand
    Dim eaConditionSelect1 As IDataReader
    Dim cmeaConditionSelect2 As ReadWriteCommand
    Dim eaConditionSelect2 As IDataReader

    ''' <summary>
    ''' The order list starts empty, so both order strings start as empty text and queries carry no
    ''' ORDER BY until OrderAttribute items are added to Order.
    ''' </summary>
    Public Sub New()
        Call Init_order_Eacondition()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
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
    ''' Fill and FillPage read this list again on every call, so items added after construction take
    ''' effect on the next fill.
    ''' </summary>
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property


    ''' <summary>
    ''' Builds the ORDER BY clause from the list. When AscendingOrder is False, every direction is
    ''' flipped. For example, [ConditionDescription ascending, ConditionID descending] with True
    ''' gives " ORDER BY  TM1.[ConditionDescription],  TM1.[ConditionID] DESC", and with False it
    ''' gives the DESC on the description instead. An empty list yields an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim s As String = ""
        Dim Sep As String = ""
        Dim currentAttribute As OrderAttribute
        If (ListOrder.Count > 0) Then
            Sep = " ORDER BY "
        End If
        Dim listOrderEnum As System.Collections.IEnumerator = ListOrder.GetEnumerator
        While (listOrderEnum.MoveNext)
            currentAttribute = CType(listOrderEnum.Current, OrderAttribute)
            If (currentAttribute.OrderAttributeAscending = AscendingOrder) Then
                s = s & Sep & " " & currentAttribute.OrderAttributeString
            Else
                s = s & Sep & " " & currentAttribute.OrderAttributeString & " DESC"
            End If
            Sep = ", "
        End While
        Return s
    End Function

    ''' <summary>
    ''' Always reports Passthrough; the setter discards any value assigned. MissingSchemaAction
    ''' below works the same way with Ignore.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Returns the tables already present in targetSet instead of deriving a schema; a set with no
    ''' tables gives an empty array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal targetSet As DataSet, ByVal schemaKind As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim schema As DataTable() = New DataTable(targetSet.Tables.Count - 1) {}
        targetSet.Tables.CopyTo(schema, 0)
        Return schema
    End Function

    Public Overridable Function Update(ByVal targetSet As DataSet) As Integer Implements IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' Created once and cached. The names have no @ prefix, unlike the command parameters built
    ''' later, and the parameters hold no values until SetFillParameters assigns them.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            Dim dbFactory As DbProviderFactory
            dbFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim param0 As DbParameter
            param0 = dbFactory.CreateParameter()
            param0.ParameterName = "strDescription"
            param0.DbType = DbType.String
            Dim param1 As DbParameter
            param1 = dbFactory.CreateParameter()
            param1.ParameterName = "boolIsActive"
            param1.DbType = DbType.Boolean
            fillDataParameters = New DbParameter(1) {param0, param1}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' The array is created on first use, and values are assigned on every call, so they hold
    ''' the latest arguments. The queries themselves use the arguments passed to Fill, not
    ''' this array.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strDescription As String, ByVal boolIsActive As Boolean)
        If (fillDataParameters Is Nothing) Then
            Call GetFillParameters()
        End If
        fillDataParameters(0).Value = strDescription
        fillDataParameters(1).Value = boolIsActive
    End Sub

    Public Overridable Function Fill(ByVal targetSet As vwConditionDataSet, ByVal strDescription As String, ByVal boolIsActive As Boolean) As Integer Implements IvwConditionDataAdapter.Fill

        ' Initialize must run before the connection is obtained, because it clears per-call fields
        ' and may fill Transaction from the thread slot, which GetReadWriteConnection then uses.
        Call Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwConditionSet = targetSet
        SetFillParameters(strDescription, boolIsActive)
        AV8strDesc = strDescription
        AV9boolIsA = boolIsActive
        ' Recomputed here so that changes made to Order after construction are honored.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        Try
            ' A start row of 0 with maxRows -1 takes the unpaged branch of executePrivate and
            ' reads every matching row.
            executePrivate(0, -1)
        Finally
            Call Cleanup()
        End Try
        ' Returns 0 no matter how many rows were loaded; GetRecordCount gives the count.
        Return 0
    End Function

    Public Overridable Function FillPage(ByVal targetSet As vwConditionDataSet, ByVal strDescription As String, ByVal boolIsActive As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwConditionDataAdapter.FillPage
        Call Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        vwConditionSet = targetSet
        SetFillParameters(strDescription, boolIsActive)
        AV8strDesc = strDescription
        AV9boolIsA = boolIsActive
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        Try
            executePrivate(startRow, maxRows)
        Finally
            Call Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Doesn't call Initialize, so it uses whatever Transaction is already set.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strDescription As String, ByVal boolIsActive As Boolean) As Integer Implements IvwConditionDataAdapter.GetRecordCount
        Try
            SetFillParameters(strDescription, boolIsActive)
            Return GetInternalRecordCount(strDescription, boolIsActive)
        Finally
            Call Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount(ByVal strDescription As String, ByVal boolIsActive As Boolean) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        ' The count applies only the description and active-flag conditions; text set through
        ' Filter isn't part of this query.
        Dim whereString As String = " WHERE ([ConditionDescription] like '%' + @strDescription + '%') AND ([ConditionIsActive] = @boolIsActive)"
        scmdbuf = "SELECT COUNT(*) FROM [eaCondition]" & whereString & "  "
        cmeaConditionSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only while the command has none, so a command that already has its
        ' two parameters keeps them rather than gaining duplicates.
        If cmeaConditionSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaConditionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDescription", DbType.String, 50))
            cmeaConditionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsActive", DbType.Boolean))
        End If
        ' The trimmed description is right-padded with % to 50 characters, for example "abc"
        ' becomes "abc" followed by 47 % signs. Combined with the '%' wrapped around it in the
        ' SQL, the LIKE matches any description that contains "abc".
        lV8strDesc = StringUtil.PadRight(StringUtil.RTrim(strDescription), 50, "%")
        cmeaConditionSelect1.SetParameter(0, lV8strDesc)
        cmeaConditionSelect1.SetParameter(1, boolIsActive)
        cmeaConditionSelect1.ErrorMask = cmeaConditionSelect1.ErrorMask Or ErrorMask.MoreRows

        eaConditionSelect1 = cmeaConditionSelect1.FetchData()
        ' A NULL count is treated as 0.
        If (eaConditionSelect1.IsDBNull(0)) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaConditionSelect1.GetInt32(0)
        End If
        eaConditionSelect1.Close()

        Return m_RecordCount
    End Function

    ''' <summary>
    ''' A typed set goes straight to the typed overload. For a plain DataSet, rows are loaded into a
    ''' new typed set that is then merged into targetSet, and the method returns 0.
    ''' </summary>
    Public Overridable Function Fill(ByVal targetSet As DataSet) As Integer Implements IvwConditionDataAdapter.Fill, IDataAdapter.Fill

        vwConditionSet = TryCast(targetSet, vwConditionDataSet)
        If Not vwConditionSet Is Nothing Then
            Return Fill(vwConditionSet)
        Else
            vwConditionSet = New vwConditionDataSet()
            Call Fill(vwConditionSet)
            targetSet.Merge(vwConditionSet)
            Return 0
        End If
    End Function

    Public Overridable Function FillPage(ByVal targetSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwConditionDataAdapter.FillPage
        vwConditionSet = TryCast(targetSet, vwConditionDataSet)
        If Not vwConditionSet Is Nothing Then
            Return FillPage(vwConditionSet, startRow, maxRows)
        Else
            vwConditionSet = New vwConditionDataSet()
            Call FillPage(vwConditionSet, startRow, maxRows)
            targetSet.Merge(vwConditionSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Reuses the description and flag from the most recent SetFillParameters call and throws
    ''' ArgumentException if the parameter array has never been created.
    ''' </summary>
    Public Overridable Function Fill(ByVal targetSet As vwConditionDataSet) As Integer Implements IvwConditionDataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            Call Fill(targetSet, fillDataParameters(0).Value.ToString(), Boolean.Parse(fillDataParameters(1).Value.ToString()))
        Else
            Throw New ArgumentException()
        End If

        Return 0
    End Function

    Public Overridable Function FillPage(ByVal targetSet As vwConditionDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwConditionDataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            Call FillPage(targetSet, fillDataParameters(0).Value.ToString(), Boolean.Parse(fillDataParameters(1).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException()
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Builds one of three SELECT shapes: startRow 0 with maxRows at least 0 uses TOP maxRows, a
    ''' later page uses nested TOP and NOT IN subqueries, and a negative maxRows reads everything.
    ''' It then copies each result row into the eaCondition table.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' filterString sits between WHERE and the fixed conditions. It is Nothing until Filter is
        ' set, and Nothing concatenates as empty text.
        m_WhereString = " WHERE " & filterString & "  (TM1.[ConditionDescription] like '%' + @strDescription + '%') AND (TM1.[ConditionIsActive] = @boolIsActive)"
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[ConditionID], TM1.[ConditionDescription], TM1.[ConditionIsActive]" & " FROM [eaCondition] TM1" & m_WhereString & orderString & ""
            Else
                ' m_WhereString always begins with " WHERE " at this point, so this comparison
                ' doesn't match and the separator becomes " AND ".
                If m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c) Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                Dim totalRowCount As Integer = GetInternalRecordCount(AV8strDesc, AV9boolIsA)
                ' Rows left for the page. With startRow 20 and maxRows 10, a total of 35 gives 10,
                ' a total of 25 gives 5, and a total of 15 gives 0.
                m_TopRowCount = CType(IIf(totalRowCount >= (startRow + maxRows), maxRows, IIf(totalRowCount >= startRow, totalRowCount - startRow, 0)), Integer)
                ' No rows remain past startRow, so no query runs; the jump also passes over the
                ' reader close and Cleanup.
                If m_TopRowCount = 0 Then GoTo LabelDone
                ' The innermost subquery picks the first startRow IDs in sort order. The middle
                ' one takes the next maxRows IDs outside that set, and the outer query returns
                ' those rows sorted again. This is the page with zero-based start startRow.
                scmdbuf = "SELECT TM1.[ConditionID], TM1.[ConditionDescription], TM1.[ConditionIsActive] FROM [eaCondition] TM1" & " WHERE TM1.[ConditionID]" & " IN ( SELECT TOP " & maxRows.ToString() & " TM1.[ConditionID] " & " FROM [eaCondition] TM1" & m_WhereString & sWhereSep & "TM1.[ConditionID]" & " NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[ConditionID] " & " FROM [eaCondition] TM1" & m_WhereString & orderString & ")" & orderString & ")" & orderString & ""
            End If
        Else
            scmdbuf = "SELECT TM1.[ConditionID], TM1.[ConditionDescription], TM1.[ConditionIsActive]" & " FROM [eaCondition] TM1" & m_WhereString & orderString & " "
        End If

        cmeaConditionSelect2 = connDefault.GetCommand(scmdbuf, False)
        If cmeaConditionSelect2.IDbCommand.Parameters.Count = 0 Then
            cmeaConditionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDescription", DbType.String, 50))
            cmeaConditionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsActive", DbType.Boolean))
        End If
        ' The same 50-character % padding as the count query, so both queries match the same rows.
        lV8strDesc = StringUtil.PadRight(StringUtil.RTrim(AV8strDesc), 50, "%")
        cmeaConditionSelect2.SetParameter(0, lV8strDesc)
        cmeaConditionSelect2.SetParameter(1, AV9boolIsA)
        cmeaConditionSelect2.ErrorMask = cmeaConditionSelect2.ErrorMask Or ErrorMask.MoreRows

        eaConditionSelect2 = cmeaConditionSelect2.FetchData()
        Dim counter As Integer = 0

        ' With maxRows -1 the counter never reaches it, so the loop runs until the reader is
        ' exhausted; otherwise it stops after maxRows rows.
        While cmeaConditionSelect2.HasMoreRows AndAlso (counter <> maxRows)
            ' Each getter reports a NULL column through its ByRef flag, and the flag decides
            ' whether DBNull is stored below.
            m_ConditionID = dsDefault.Db.GetInt64(eaConditionSelect2, 0, m__ConditionIDIsNull)
            m_ConditionDescription = dsDefault.Db.GetString(eaConditionSelect2, 1, m__ConditionDescriptionIsNull)
            m_ConditionIsActive = dsDefault.Db.GetBoolean(eaConditionSelect2, 2, m__ConditionIsActiveIsNull)

            roweaCondition = vwConditionSet.eaCondition.NeweaConditionRow()
            roweaCondition("ConditionID") = IIf(m__ConditionIDIsNull, Convert.DBNull, m_ConditionID)
            roweaCondition("ConditionDescription") = IIf(m__ConditionDescriptionIsNull, Convert.DBNull, m_ConditionDescription)
            roweaCondition("ConditionIsActive") = IIf(m__ConditionIsActiveIsNull, Convert.DBNull, m_ConditionIsActive)
            AddRowEacondition()

            counter = counter + 1
            cmeaConditionSelect2.HasMoreRows = eaConditionSelect2.Read()
        End While

        eaConditionSelect2.Close()
        Call Cleanup()
LabelDone:
    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges marks each loaded row Unchanged, so the set doesn't treat the fetched rows as
    ''' pending inserts.
    ''' </summary>
    Private Sub AddRowEacondition()
        vwConditionSet.eaCondition.AddeaConditionRow(roweaCondition)
        roweaCondition.AcceptChanges()
    End Sub

    Public Property Filter() As String Implements IvwConditionDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            ' Only the processed filterString is used in queries; filterCondition keeps the raw
            ' text for the getter.
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property


    Private Sub Init_order_Eacondition()
        Order = New System.Collections.ArrayList()
    End Sub


    ''' <summary>
    ''' Indexed by the Attribute enum's integer value; the order here must match that enum.
    ''' </summary>
    Shared attributeNames() As String = New String() {"TM1.[ConditionID]", "TM1.[ConditionDescription]", "TM1.[ConditionIsActive]"}

    Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
        GetAttributeName = attributeNames(CInt(attributeValue))
    End Function

    ''' <summary>
    ''' Resets every per-call field so that values from an earlier fill don't leak into the next
    ''' query.
    ''' </summary>
    Private Sub Initialize()
        defaultResourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", GetType(vwConditionDataAdapter).Assembly)
        AV8strDesc = ""
        AV9boolIsA = False
        scmdbuf = ""
        m_WhereString = ""
        lV8strDesc = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__ConditionIDIsNull = False
        m_ConditionID = 0
        m__ConditionDescriptionIsNull = False
        m_ConditionDescription = ""
        m__ConditionIsActiveIsNull = False
        m_ConditionIsActive = False


        ' Runs only when no transaction was assigned explicitly: it takes the transaction stored
        ' in the thread's named data slot, which may itself be Nothing.
        If (Me.Transaction Is Nothing) Then
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub


End Class
