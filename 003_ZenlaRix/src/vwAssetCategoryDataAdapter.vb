' Reads rows of the eaAssetCategory table into a typed vwAssetCategoryDataSet as a read-only
' IDataAdapter, filtered by a description substring and an active flag. The public Fill and
' FillPage overloads store the filter values, reset state through Initialize, open a connection
' from the data store and hand off to executePrivate. executePrivate builds the SELECT text, binds
' both parameters and copies each fetched row into the set. Paging past the first row uses
' GetInternalRecordCount and nested TOP subqueries. Ordering comes from the Order list, which
' GetOrderString turns into ORDER BY text before each fill, and the overloads without filter
' arguments replay the cached fill parameters.
Imports System.Data.Common
Imports System.Globalization
Imports System.Threading

Imports Deklarit

Public Class vwAssetCategoryDataAdapter
    Implements IDataAdapter
    Implements IvwAssetCategoryDataAdapter

    ''' <summary>
    ''' Target set for the current fill; executePrivate and AddRowEaassetcategory add rows to it.
    ''' </summary>
    Private vwAssetCategorySet As vwAssetCategoryDataSet

    ''' <summary>
    ''' Explicit transaction for the connection; when Nothing, Initialize takes one from the
    ''' thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    ' + For filter management
    Dim filterCondition As String
    ''' <summary>
    ''' Produced from filterCondition by the Filter setter and placed right after WHERE in
    ''' executePrivate; it is Nothing until Filter is set, which VB string concatenation treats as
    ''' empty text.
    ''' </summary>
    Dim filterString As String
    Dim filterStringCond As String

    ' + For order management
    Dim orderString As String
    Dim reverseOrderString As String
    ''' <summary>
    ''' List of OrderAttribute items; GetOrderString casts each element to OrderAttribute, so any
    ''' other element type fails during a fill.
    ''' </summary>
    Dim orderArray As ArrayList


    ' + For data tracking
    Dim fillDataParameters() As DbParameter

    Dim roweaAssetCategory As vwAssetCategoryDataSet.eaAssetCategoryRow
    Dim m_RecordCount As Integer
    Dim m_TopRowCount As Integer

    Dim m_AssetCategoryID As Long

    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim sWhereSep As String

    Dim AV9boolIsA As Boolean
    Dim m__AssetCategoryIDIsNull As Boolean
    Dim m__AssetCategoryDescriptionIsNull As Boolean
    Dim m__AssetCategoryIsActiveIsNull As Boolean
    Dim m_AssetCategoryIsActive As Boolean
    ''' <summary>
    ''' Description filter and active flag of the current fill, kept so that executePrivate and the
    ''' record count it requests use the same values.
    ''' </summary>
    Dim AV8strAsse As String
    ''' <summary>
    ''' Padded form of the description that is bound as the LIKE parameter.
    ''' </summary>
    Dim lV8strAsse As String
    Dim m_AssetCategoryDescription As String

    ' + Static SELECT statement
    Private Shared attributeNames() As String = {"TM1.[AssetCategoryID]", "TM1.[AssetCategoryDescription]", "TM1.[AssetCategoryIsActive]"}

    Private dsDefault As Deklarit.Data.DataStore
    ' + Standart resource and resource managers
    Private resourceManager As Resources.ResourceManager
    Private resourceManagerTables As Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaAssetCategorySelect1 As Deklarit.Data.ReadWriteCommand
    Private eaAssetCategorySelect1 As IDataReader
    Private cmeaAssetCategorySelect2 As Deklarit.Data.ReadWriteCommand
    Private eaAssetCategorySelect2 As IDataReader

    Public Sub New()
        MyBase.New()
        ' Each adapter builds its own SQL Server data store from the configured connection string;
        ' the slot name ties it to the transaction held by the thread.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Eaassetcategory()
        ' Order was just set to an empty list, so both order strings start out empty.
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

    '   Ordering management

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' These values double as indexes into attributeNames, so they must stay 0, 1 and 2 in the
    ''' order of that array; for example, AssetCategoryIsActive (2) maps to the third entry.
    ''' </summary>
    Public Enum Attribute
        AssetCategoryID = 0
        AssetCategoryDescription = 1
        AssetCategoryIsActive = 2
    End Enum

    ''' <summary>
    ''' Names one sort column; OrderAttributeString is looked up once in the constructor, so
    ''' changing OrderAttributeName later does not change the emitted SQL.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, _
                       ByVal orderAttributeAscending As Boolean)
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

    ''' <summary>
    ''' Builds the ORDER BY clause from ListOrder: with AscendingOrder True each item keeps its own
    ''' direction, and with False each direction is flipped. For example, [ID ascending, Description
    ''' descending] gives " ORDER BY  TM1.[AssetCategoryID],  TM1.[AssetCategoryDescription] DESC"
    ''' for True and " ORDER BY  TM1.[AssetCategoryID] DESC,  TM1.[AssetCategoryDescription]" for
    ''' False. An empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
                                          ByVal AscendingOrder As Boolean) As String
        Dim sOrder As String
        Dim sSep As String

        Dim OrderAttrib As OrderAttribute

        sOrder = ""
        sSep = ""

        If ListOrder.Count > 0 Then
            sSep = " ORDER BY "
        End If

        For Each OrderAttrib In ListOrder
            If OrderAttrib.OrderAttributeAscending = AscendingOrder Then
                sOrder = sOrder + sSep + _
                    " " + OrderAttrib.OrderAttributeString
            Else
                sOrder = sOrder + sSep + _
                    " " + OrderAttrib.OrderAttributeString + " DESC"
            End If

            ' After the first item, the separator changes from the ORDER BY keyword to a comma.
            sSep = ", "
        Next

        Return sOrder
    End Function

    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            ' + Here all you should do is create a MissingMappingAction enumerator
            ' + specifying the action you want to evaluate when you don't want to 
            ' + map incoming tables and columns.

            Return CType(System.Data.MissingMappingAction.Passthrough, MissingMappingAction)
        End Get

        Set(ByVal Value As MissingMappingAction)
            ' + As with the Get property of the IDataAdapter interface,
            ' + we return always the same value so we  don't need to actually store
            ' + this value in a class member.
            ' + !!!!ATTENTION!!!! This way we don't save the value set in a previous call
            ' + Is the user Job to consider this aspect.

            ' + The behaviour in this provider is to handle all the tables and columns
            ' + arriving from the query we executed in "Fill" call statement.

            ' + Setting a different action by calling a set statement of this property
            ' + is possible, but in our class we ignore this value.

            ' + Default: We don't perform any other operation but return the original statement
            ' + to avoid a MissingMappingException
            ' + Value does not require any action.
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore and discards any value that is set.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return CType(System.Data.MissingSchemaAction.Ignore, MissingSchemaAction)
        End Get

        Set(ByVal Value As MissingSchemaAction)
            ' + Value does not require any action
        End Set
    End Property


    ''' <summary>
    ''' Returns a new empty collection on each call, so mappings added to it are not kept and play
    ''' no part in Fill.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Returns the tables already in dataSet, in order, without reading any schema from the
    ''' database; schemaType is not used.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim dta(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(dta, 0)
        Return dta
    End Function  'FillSchema

    ''' <summary>
    ''' The adapter is read-only: every call throws, and no changes are written back.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    ''' <summary>
    ''' Creates the two parameters once through the SqlClient provider factory and returns the same
    ''' array after that; their Value stays unset until SetFillParameters runs.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim objFactoryProvider As DbProviderFactory
            objFactoryProvider = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim parameterstrAssetCategoryDescription As DbParameter
            parameterstrAssetCategoryDescription = objFactoryProvider.CreateParameter
            parameterstrAssetCategoryDescription.ParameterName = "strAssetCategoryDescription"
            parameterstrAssetCategoryDescription.DbType = DbType.String
            Dim parameterboolIsActive As DbParameter
            parameterboolIsActive = objFactoryProvider.CreateParameter
            parameterboolIsActive.ParameterName = "boolIsActive"
            parameterboolIsActive.DbType = DbType.Boolean
            fillDataParameters = New DbParameter() {parameterstrAssetCategoryDescription, parameterboolIsActive}
        End If

        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Stores the filter values in the cached parameters so that the overloads taking only a data
    ''' set can replay the last filter.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strAssetCategoryDescription As String, ByVal boolIsActive As Boolean)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = strAssetCategoryDescription
        fillDataParameters(1).Value = boolIsActive
    End Sub

    ''' <summary>
    ''' Full fill: startRow 0 and maxRows -1 make executePrivate read every matching row. Order is
    ''' read again here, so changes to Order made after construction take effect. The return value
    ''' is always 0, not the row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwAssetCategoryDataSet, ByVal strAssetCategoryDescription As String, ByVal boolIsActive As Boolean) As Integer Implements IvwAssetCategoryDataAdapter.Fill
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwAssetCategorySet = dataSet
        SetFillParameters(strAssetCategoryDescription, boolIsActive)
        AV8strAsse = strAssetCategoryDescription
        AV9boolIsA = boolIsActive
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As vwAssetCategoryDataSet, ByVal strAssetCategoryDescription As String, ByVal boolIsActive As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetCategoryDataAdapter.FillPage
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwAssetCategorySet = dataSet
        SetFillParameters(strAssetCategoryDescription, boolIsActive)
        AV8strAsse = strAssetCategoryDescription
        AV9boolIsA = boolIsActive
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
    ''' Counts the matching rows and also records the filter values for later fills without filter
    ''' arguments.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strAssetCategoryDescription As String, ByVal boolIsActive As Boolean) As Integer Implements IvwAssetCategoryDataAdapter.GetRecordCount
        Try
            SetFillParameters(strAssetCategoryDescription, boolIsActive)
            Return GetInternalRecordCount(strAssetCategoryDescription, boolIsActive)
        Finally
            Cleanup()
        End Try
    End Function


    ''' <summary>
    ''' Runs SELECT COUNT(*) with the same description and active conditions as executePrivate, but
    ''' without filterString. The local m_WhereString hides the field, so the field built by
    ''' executePrivate keeps its value while this runs in the middle of paging.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal strAssetCategoryDescription As String, ByVal boolIsActive As Boolean) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim m_WhereString As String
        m_WhereString = " WHERE ([AssetCategoryDescription] like '%' + @strAssetCategoryDescription + '%') AND ([AssetCategoryIsActive] = @boolIsActive)"

        scmdbuf = "SELECT COUNT(*) FROM [eaAssetCategory]" + m_WhereString + "  "

        cmeaAssetCategorySelect1 = connDefault.GetCommand(scmdbuf, False)
        If (cmeaAssetCategorySelect1.IDbCommand.Parameters.Count = 0) Then
            cmeaAssetCategorySelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetCategoryDescription", DbType.String, 50))
            cmeaAssetCategorySelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsActive", DbType.Boolean))
        End If

        ' The trimmed description is padded with % to 50 characters, the parameter size. "Tools"
        ' becomes "Tools" followed by 45 % characters, which together with the % added in the SQL
        ' still matches any description containing Tools; an empty description becomes 50 %
        ' characters.
        lV8strAsse = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strAssetCategoryDescription), 50, "%")
        cmeaAssetCategorySelect1.SetParameter(0, lV8strAsse)
        cmeaAssetCategorySelect1.SetParameter(1, boolIsActive)
        cmeaAssetCategorySelect1.ErrorMask = cmeaAssetCategorySelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound

        eaAssetCategorySelect1 = cmeaAssetCategorySelect1.FetchData()
        ' A NULL count is read as zero.
        If eaAssetCategorySelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaAssetCategorySelect1.GetInt32(0)
        End If
        eaAssetCategorySelect1.Close()
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' A typed set is filled directly; any other DataSet has a fresh typed set filled and merged
    ''' into it. Either path relies on fillDataParameters having values from an earlier call that
    ''' took filter arguments.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IvwAssetCategoryDataAdapter.Fill

        vwAssetCategorySet = TryCast(dataSet, vwAssetCategoryDataSet)

        If Not (vwAssetCategorySet Is Nothing) Then
            Return Fill(vwAssetCategorySet)
        Else
            vwAssetCategorySet = New vwAssetCategoryDataSet
            Fill(vwAssetCategorySet)

            ' + Merging dataSet with the data retrieved by the Fill statement.
            ' + NOTE: all adapters accessing to dataSet participating in this call,
            ' + will add their data to the previously filled rows.

            dataSet.Merge(vwAssetCategorySet)
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Same dispatch as the untyped Fill, but it passes the page bounds through.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetCategoryDataAdapter.FillPage

        vwAssetCategorySet = TryCast(dataSet, vwAssetCategoryDataSet)

        If Not (vwAssetCategorySet Is Nothing) Then
            Return FillPage(vwAssetCategorySet, startRow, maxRows)
        Else
            vwAssetCategorySet = New vwAssetCategoryDataSet
            FillPage(vwAssetCategorySet, startRow, maxRows)

            ' + Merging dataSet with the data retrieved by the Fill statement.
            ' + NOTE: all adapters accessing to dataSet participating in this call,
            ' + will add their data to the previously filled rows.

            dataSet.Merge(vwAssetCategorySet)
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Replays the last stored filter, reading the description back with ToString and the flag with
    ''' Boolean.Parse; without the cached parameters it throws ArgumentException.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwAssetCategoryDataSet) As Integer Implements IvwAssetCategoryDataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, fillDataParameters(0).Value.ToString(), Boolean.Parse(fillDataParameters(1).Value.ToString()))
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As vwAssetCategoryDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetCategoryDataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString(), Boolean.Parse(fillDataParameters(1).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Builds one of three SELECT forms: all rows when maxRows is negative, TOP maxRows when
    ''' startRow is 0, or a nested NOT IN query for later pages. It then binds the stored filter
    ''' values and adds rows to vwAssetCategorySet until the reader ends or maxRows rows are taken.
    ''' It needs connDefault and the AV fields, which Fill and FillPage set first.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' filterString comes before the fixed conditions with no joining keyword of its own, so it
        ' has to carry whatever links it to them.
        m_WhereString = " WHERE " + filterString + " " + _
" (TM1.[AssetCategoryDescription] like '%' + @strAssetCategoryDescription + '%') AND (TM1.[AssetCategoryIsActive] = @boolIsActive)"
        Dim rowsAffected As Integer
        If maxRows >= 0 Then
            ' + Building topped querystring definition with no offset
            If startRow = 0 Then
                scmdbuf = ("SELECT TOP " + maxRows.ToString()) & _
"  " + _
"TM1.[AssetCategoryID], TM1.[AssetCategoryDescription], TM1.[AssetCategoryIsActive]" & _
" FROM [eaAssetCategory] TM1" + m_WhereString + orderString
                If scmdbuf Is Nothing Then
                    scmdbuf = ""
                End If
            Else
                ' + Building topped querystring definition with a start offset
                ' + The following code is specifically designed for the Microsoft SQLServer engine
                ' + This functionality can be partially disabled, totally disabled or changed in the 
                ' + future so please check in the documentation the status of this part of the code.
                'Microsoft SQL Server BUG:
                'SELECT TOP <n1> <column list> FROM <table>
                'WHERE [<primary table id>] IN
                '(SELECT TOP <n1> [<primary table id>] FROM <table>
                'WHERE [<primary table id>] NOT IN
                '(SELECT TOP <n2> [<primary table id>] FROM <table> ORDER BY <column list>)
                'ORDER BY <column list>)
                'ORDER BY <column list>

                If String.Compare(m_WhereString.TrimEnd(" "), "".TrimEnd(" "), False, CultureInfo.CurrentCulture) = 0 Then
                    ' Only reached when m_WhereString is empty; because it always holds the WHERE
                    ' clause built above, the AND branch is the one taken.
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If


                ' The count sizes the page. With 25 matching rows, startRow 20 and maxRows 10, 25
                ' is below 30 but at least 20, so m_TopRowCount is 5. With 15 rows it is 0, no
                ' query runs and the set is left unchanged.
                Dim recCount As Integer = GetInternalRecordCount(AV8strAsse, AV9boolIsA)
                m_TopRowCount = IIf(recCount >= startRow + maxRows, maxRows, IIf(recCount >= startRow, (recCount - startRow), 0))

                If m_TopRowCount = 0 Then
                    Exit Sub
                End If

                ' The innermost query takes the first startRow IDs in order, the middle one takes
                ' the next maxRows IDs not among them, and the outer query fetches the columns of
                ' those IDs and sorts them again. With startRow 20 and maxRows 10 this returns
                ' rows 21 to 30, which relies on AssetCategoryID identifying one row.
                scmdbuf = "SELECT " + _
"TM1.[AssetCategoryID], TM1.[AssetCategoryDescription], TM1.[AssetCategoryIsActive] FROM [eaAssetCategory] TM1 WHERE TM1.[AssetCategoryID] IN ( SELECT TOP " + maxRows.ToString() + " TM1.[AssetCategoryID] " + _
" FROM [eaAssetCategory] TM1" + m_WhereString + sWhereSep + "TM1.[AssetCategoryID] NOT IN ( SELECT TOP " + startRow.ToString() + " TM1.[AssetCategoryID] " + _
" FROM [eaAssetCategory] TM1" + m_WhereString + orderString + ")" + orderString + ")" + orderString

                If scmdbuf Is Nothing Then
                    scmdbuf = ""
                End If
            End If
        Else
            ' With maxRows below zero, the whole filtered and ordered table is read.
            scmdbuf = "SELECT " + _
"TM1.[AssetCategoryID], TM1.[AssetCategoryDescription], TM1.[AssetCategoryIsActive]" + _
" FROM [eaAssetCategory] TM1" + m_WhereString + orderString + " "
        End If

        cmeaAssetCategorySelect2 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the command has none, so a command handed back with its
        ' parameters already in place gets no duplicates; their order must match SetParameter
        ' indexes 0 and 1.
        If (cmeaAssetCategorySelect2.IDbCommand.Parameters.Count = 0) Then
            cmeaAssetCategorySelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetCategoryDescription", DbType.String, 50))
            cmeaAssetCategorySelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsActive", DbType.Boolean))
        End If

        lV8strAsse = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV8strAsse), 50, "%")
        cmeaAssetCategorySelect2.SetParameter(0, lV8strAsse)
        cmeaAssetCategorySelect2.SetParameter(1, AV9boolIsA)
        cmeaAssetCategorySelect2.ErrorMask = cmeaAssetCategorySelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound

        eaAssetCategorySelect2 = cmeaAssetCategorySelect2.FetchData()
        rowsAffected = 0
        ' When maxRows is -1, rowsAffected never equals it, so full fills read to the end; the
        ' result of Read feeds HasMoreRows for the next test.
        While cmeaAssetCategorySelect2.HasMoreRows AndAlso rowsAffected <> maxRows
            m_AssetCategoryID = dsDefault.Db.GetInt64(eaAssetCategorySelect2, 0, m__AssetCategoryIDIsNull)
            m_AssetCategoryDescription = dsDefault.Db.GetString(eaAssetCategorySelect2, 1, m__AssetCategoryDescriptionIsNull)
            m_AssetCategoryIsActive = dsDefault.Db.GetBoolean(eaAssetCategorySelect2, 2, m__AssetCategoryIsActiveIsNull)
            roweaAssetCategory = vwAssetCategorySet.eaAssetCategory.NeweaAssetCategoryRow()
            ' Each null flag set by the Db getters puts DBNull in the column instead of the
            ' default of zero, empty text or False.
            roweaAssetCategory("AssetCategoryID") = IIf(m__AssetCategoryIDIsNull, Convert.DBNull, m_AssetCategoryID)
            roweaAssetCategory("AssetCategoryDescription") = IIf(m__AssetCategoryDescriptionIsNull, Convert.DBNull, m_AssetCategoryDescription)
            roweaAssetCategory("AssetCategoryIsActive") = IIf(m__AssetCategoryIsActiveIsNull, Convert.DBNull, m_AssetCategoryIsActive)
            AddRowEaassetcategory()
            rowsAffected = rowsAffected + 1
            cmeaAssetCategorySelect2.HasMoreRows = eaAssetCategorySelect2.Read()
        End While
        eaAssetCategorySelect2.Close()
        Cleanup()
    End Sub

    ''' <summary>
    ''' Disposes the data store; executePrivate calls this and the Fill methods call it again in
    ''' Finally, so every exit from a fill, including an exception, reaches it.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges marks each added row Unchanged, so the set shows no pending inserts after a
    ''' fill.
    ''' </summary>
    Private Sub AddRowEaassetcategory()
        vwAssetCategorySet.eaAssetCategory.AddeaAssetCategoryRow(roweaAssetCategory)
        roweaAssetCategory.AcceptChanges()
    End Sub

    '   GeneXus filtering management

    Public Property Filter() As String Implements IvwAssetCategoryDataAdapter.Filter
        Get
            Return filterCondition
        End Get

        Set(ByVal Value As String)
            ' The raw condition is kept for the getter and translated once here; executePrivate
            ' uses the translated form.
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Starts with an empty order list, which produces no ORDER BY.
    ''' </summary>
    Private Sub Init_order_Eaassetcategory()

        Order = New ArrayList

    End Sub



    ''' <summary>
    ''' Maps an Attribute value to its column expression through attributeNames.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Resets all per-call state before each fill, so values from a previous call do not carry into
    ''' the next.
    ''' </summary>
    Private Sub Initialize()
        ' + Standard PROCEDURE variable initializations
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        AV8strAsse = ""
        AV9boolIsA = False
        ' + Standard RECORD variable initializations
        scmdbuf = ""
        m_WhereString = ""

        lV8strAsse = ""

        m_RecordCount = 0

        sWhereSep = ""
        m_TopRowCount = 0

        m__AssetCategoryIDIsNull = False
        m_AssetCategoryID = 0
        m__AssetCategoryDescriptionIsNull = False
        m_AssetCategoryDescription = ""
        m__AssetCategoryIsActiveIsNull = False
        m_AssetCategoryIsActive = False
        ' An explicit Transaction wins. Otherwise the transaction stored in the thread's named
        ' slot, if there is one, is written into the property and used for this call and later
        ' ones.
        If (Transaction Is Nothing) Then
            Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If

    End Sub
End Class
