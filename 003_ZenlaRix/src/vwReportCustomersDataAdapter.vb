' Fills the xAddresses table of a vwReportCustomersDataSet with active companies of type
' 'Customer' and their addresses, using a company-name substring search. Every Fill and FillPage
' overload ends up in the overload that takes strCompanyName, which resets state, opens a
' connection, remembers the target set and search name, rebuilds the order text and hands a start
' row and row limit to executePrivate. executePrivate builds one of three SQL shapes (all rows,
' first page, later page), reads each result into member fields and copies them into accepted
' rows. The search name is cached in fillDataParameters, so the overloads without a name reuse the
' last one set. Update is not supported.
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Threading

''' <summary>
''' A read-only adapter: it carries state between calls (target set, transaction, order, filter,
''' cached parameter), so one instance should serve one fill at a time.
''' </summary>
Public Class vwReportCustomersDataAdapter
    Implements System.Data.IDataAdapter, IvwReportCustomersDataAdapter

    ''' <summary>
    ''' Typed set that receives rows; assigned at the start of every fill so AddRowXaddresses knows
    ''' where to put them.
    ''' </summary>
    Private vwReportCustomersSet As vwReportCustomersDataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection on every query; Initialize fills it from the thread's
    ''' transaction slot when it is still Nothing.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Raw text given to Filter; filterString holds the form that executePrivate puts straight
    ''' after " WHERE ".
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' Rebuilt from Order at construction and at every fill, so changes to Order take effect on the
    ''' next fill.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Lazily built one-element array whose Value holds the last search name; the fill overloads
    ''' without a name read it back.
    ''' </summary>
    Private fillDataParameters() As DbParameter
    Private rowxAddresses As vwReportCustomersDataSet.xAddressesRow

    ' Select
    Private Shared attributeNames() As String = {"TM1.[CompanyID]", "T6.[CompanyCode]", "T6.[CompanyName]", "T6.[CompanyABN]", "T6.[CompanyDate]", "T6.[CompanyIsActive]", "T6.[CompanyNote]", "T7.[CompanyTypeName]", "T6.[CompanyWebsite]", "TM1.[AddressLine1]", "TM1.[AddressLine2]", "T2.[SuburbName]", "T4.[PostcodeNumber]", "T3.[StateName]", "T5.[CountryName]"}
    ''' <summary>
    ''' m_RecordCount is the COUNT(*) result from GetInternalRecordCount; m_TopRowCount is the
    ''' number of rows left for the requested page, used to skip the query when it is zero.
    ''' </summary>
    Private m_RecordCount As Integer
    Private m_TopRowCount As Integer
    ' Select Parameters
    Private m_CompanyID As Long, m_SuburbID As Long, m_StateID As Long, m_PostcodeID As Long, m_CountryID As Long, m_CompanyTypeID As Long
    ''' <summary>
    ''' Scratch text for the SQL being built, its WHERE clause and the joiner used before the paging
    ''' sub-condition.
    ''' </summary>
    Private scmdbuf As String, m_WhereString As String, sWhereSep As String
    ''' <summary>
    ''' Each IsNull flag is filled by the matching Db.GetXxx read and later decides whether the row
    ''' gets DBNull or the value.
    ''' </summary>
    Private m_CompanyDate As Date, m__CompanyIDIsNull As Boolean, m__CompanyCodeIsNull As Boolean, m__CompanyNameIsNull As Boolean, _
            m__CompanyABNIsNull As Boolean, m__CompanyDateIsNull As Boolean, m__CompanyIsActiveIsNull As Boolean, m_CompanyIsActive As Boolean, _
            m__CompanyNoteIsNull As Boolean, m__CompanyTypeNameIsNull As Boolean, m__CompanyWebsiteIsNull As Boolean, m__AddressLine1IsNull As Boolean, _
            m__AddressLine2IsNull As Boolean, m__SuburbNameIsNull As Boolean, m__PostcodeNumberIsNull As Boolean, m__StateNameIsNull As Boolean
    Private m__CountryNameIsNull As Boolean, m__SuburbIDIsNull As Boolean, m__StateIDIsNull As Boolean, m__PostcodeIDIsNull As Boolean, _
            m__CountryIDIsNull As Boolean, m__CompanyTypeIDIsNull As Boolean, m__CompanyTypeShowIsNull As Boolean, m_CompanyTypeShow As Boolean
    Private AV8strComp As String, lV8strComp As String
    Private m_CompanyCode As String, m_CompanyName As String, m_CompanyABN As String, m_CompanyNote As String, _
            m_CompanyTypeName As String, m_CompanyWebsite As String, m_AddressLine1 As String, m_AddressLine2 As String, _
            m_SuburbName As String, m_PostcodeNumber As String, m_StateName As String, m_CountryName As String

    ''' <summary>
    ''' Built for SQL Server with the configured connection string and the same thread slot name
    ''' that Initialize reads the transaction from.
    ''' </summary>
    Private dsDefault As New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, _
                         DeklaritTransaction.TransactionSlotName)
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Command and reader pairs: Select1 for the count query, Select2 for the row query.
    ''' </summary>
    Private cmxAddressesSelect1 As ReadWriteCommand
    Private xAddressesSelect1 As IDataReader
    Private cmxAddressesSelect2 As ReadWriteCommand
    Private xAddressesSelect2 As IDataReader

    ''' <summary>
    ''' Starts with an empty Order, so both order strings are empty and rows come back in whatever
    ''' order the server returns them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Init_order_Xaddresses()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' Setting this before a fill makes the queries run on that transaction instead of one taken
    ''' from the thread slot.
    ''' </summary>
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

    ''' <summary>
    ''' A list of OrderAttribute items; replacing or editing it changes the ORDER BY clause of later
    ''' fills.
    ''' </summary>
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property

    ''' <summary>
    ''' Builds an ORDER BY clause from the list; when AscendingOrder is False every direction is
    ''' flipped. Example: [CompanyName ascending, CompanyID descending] with True gives " ORDER BY
    ''' T6.[CompanyName],  TM1.[CompanyID] DESC", and with False gives " ORDER BY  T6.[CompanyName]
    ''' DESC,  TM1.[CompanyID]".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim ListAttribute As OrderAttribute
        Dim AOrder As String = ""
        Dim strCommaJoin As String = ""

        ' An empty list yields an empty string, so no ORDER BY is appended to the query.
        If ListOrder.Count > 0 Then
            strCommaJoin = " ORDER BY "
        End If
        For Each ListAttribute In ListOrder
            ' An item keeps its plain column text when its direction equals the requested one;
            ' otherwise " DESC" is appended.
            If (CType(ListAttribute, OrderAttribute).OrderAttributeAscending = AscendingOrder) Then
                AOrder = AOrder + strCommaJoin + " " + CType(ListAttribute, OrderAttribute).OrderAttributeString
            Else
                AOrder = AOrder + strCommaJoin + " " + CType(ListAttribute, OrderAttribute).OrderAttributeString + " DESC"
            End If
            ' After the first item, the " ORDER BY " prefix is replaced by a comma separator.
            strCommaJoin = ", "
        Next
        Return AOrder
    End Function

    ''' <summary>
    ''' Always reports Passthrough; assigned values are ignored.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; assigned values are ignored.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Each call returns a new empty collection, so mappings added to it are not kept by the
    ''' adapter.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Reads no schema from the database and ignores schemaType; it just returns the tables already
    ''' in the given set.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable

        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function

    ''' <summary>
    ''' The adapter only reads, so any attempt to write changes back throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New System.InvalidOperationException
    End Function

    ''' <summary>
    ''' Creates the single strCompanyName parameter through the SqlClient provider factory on first
    ''' use and returns the same cached array afterwards, so a caller can set its Value before
    ''' calling Fill(dataSet).
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim CommandParameter0 As DbParameter
            CommandParameter0 = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
            CommandParameter0.ParameterName = "strCompanyName"
            CommandParameter0.DbType = DbType.String

            fillDataParameters = New DbParameter() {CommandParameter0}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Stores the search name in the cached parameter, creating the array first if needed.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strCompanyName As String)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = strCompanyName
    End Sub

    ''' <summary>
    ''' Main full fill: Initialize must run before the connection is taken, because it may supply
    ''' the transaction. Passing maxRows -1 makes executePrivate read every row. Always returns 0,
    ''' not a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwReportCustomersDataSet, ByVal strCompanyName As String) As Integer Implements IvwReportCustomersDataAdapter.Fill
        Initialize()

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwReportCustomersSet = dataSet

        SetFillParameters(strCompanyName)
        AV8strComp = strCompanyName
        ' Rebuilt here so Order changes made since construction are used.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' Cleanup in Finally releases the data store even when the query throws.
        Try
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try

        ' The result does not report how many rows were added; inspect the table instead.
        Return 0
    End Function

    ''' <summary>
    ''' Same steps as the full Fill, but it passes startRow (zero-based count of rows to skip) and
    ''' maxRows (page size) to executePrivate.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwReportCustomersDataSet, ByVal strCompanyName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportCustomersDataAdapter.FillPage
        Initialize()

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwReportCustomersSet = dataSet

        SetFillParameters(strCompanyName)
        AV8strComp = strCompanyName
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
    ''' Returns how many rows match the search name, without filling any set; the name is also
    ''' cached for later fills.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strCompanyName As String) As Integer Implements IvwReportCustomersDataAdapter.GetRecordCount
        Try
            SetFillParameters(strCompanyName)
            Return GetInternalRecordCount(strCompanyName)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts rows over the same six-table join and fixed conditions as the row query, binding the
    ''' name the same way executePrivate does.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal strCompanyName As String) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' Execute
        Dim whereString As String = " WHERE (T6.[CompanyIsActive] = 1) AND (T7.[CompanyTypeShow] = 1) AND (T6.[CompanyName] like '%' + @strCompanyName + '%') AND (T7.[CompanyTypeName] = 'Customer')"
        ' The joins are inner joins, so an address is counted only if its suburb, state, postcode,
        ' country, company and company type all exist.
        scmdbuf = "SELECT COUNT(*) FROM (((((([xAddresses] T1 INNER JOIN [xSuburbs] T2 ON T2.[SuburbID] = T1.[SuburbID]) " & _
                    "INNER JOIN [xStates] T3 ON T3.[StateID] = T1.[StateID]) INNER JOIN [xPostcodes] T4 ON T4.[PostcodeID] = T1.[PostcodeID]) " & _
                    "INNER JOIN [xCountries] T5 ON T5.[CountryID] = T1.[CountryID]) INNER JOIN [xCompanies] T6 ON T6.[CompanyID] = T1.[CompanyID]) " & _
                    "INNER JOIN [xCompanyTypes] T7 ON T7.[CompanyTypeID] = T6.[CompanyTypeID])" & whereString & "  "
        ' Set Cursor Definition
        ' Set Cursor Parameters
        cmxAddressesSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so a command that already has its
        ' parameter is not given a second one.
        If cmxAddressesSelect1.IDbCommand.Parameters.Count = 0 Then
            cmxAddressesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCompanyName", DbType.String, 50))
        End If
        ' Trailing spaces are trimmed and the name is padded with '%' to the 50-character
        ' parameter size; with the '%' wrappers in the SQL, "Acme" matches any company name
        ' containing "Acme".
        lV8strComp = StringUtil.PadRight(StringUtil.RTrim(strCompanyName), 50, "%")
        cmxAddressesSelect1.SetParameter(0, lV8strComp)

        ' Execute Cursor to get Record Count
        cmxAddressesSelect1.ErrorMask = cmxAddressesSelect1.ErrorMask Or ErrorMask.FailOnError
        xAddressesSelect1 = cmxAddressesSelect1.FetchData()

        ' Populate storage variables with values from select (used by non-dataset select, eg GetString()
        ' Bind Field
        If xAddressesSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = xAddressesSelect1.GetInt32(0)
        End If

        xAddressesSelect1.Close()
        Return m_RecordCount
    End Function


    ' The FillDataSet
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwReportCustomersDataAdapter.Fill
        ' For a typed set the rows go straight in; for any other DataSet a new typed set is filled
        ' and then merged into the caller's set.
        vwReportCustomersSet = TryCast(dataSet, vwReportCustomersDataSet)
        If Not (vwReportCustomersSet Is Nothing) Then
            ' Fill the Data Set
            Return Fill(vwReportCustomersSet)
        Else
            ' Caller requested a merge of DataTables
            vwReportCustomersSet = New vwReportCustomersDataSet()
            Fill(vwReportCustomersSet)

            dataSet.Merge(vwReportCustomersSet)
            Return 0
        End If
    End Function

    ' The FillDataSet
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportCustomersDataAdapter.FillPage
        ' Same typed-or-merge choice as Fill(DataSet), but for one page.
        vwReportCustomersSet = TryCast(dataSet, vwReportCustomersDataSet)
        If Not (vwReportCustomersSet Is Nothing) Then
            ' Fill the Data Set
            Return FillPage(vwReportCustomersSet, startRow, maxRows)
        Else
            ' Caller requested a merge of DataTables
            vwReportCustomersSet = New vwReportCustomersDataSet()
            FillPage(vwReportCustomersSet, startRow, maxRows)

            dataSet.Merge(vwReportCustomersSet)
            Return 0
        End If
    End Function

    ' The FillDataSet
    Public Overridable Function Fill(ByVal dataSet As vwReportCustomersDataSet) As Integer Implements IvwReportCustomersDataAdapter.Fill
        ' Reuses the last cached search name, so GetFillParameters' Value must already be set, or
        ' an earlier call must have cached a name.
        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, fillDataParameters(0).Value.ToString())
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ' The FillPageDataSet
    Public Overridable Function FillPage(ByVal dataSet As vwReportCustomersDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportCustomersDataAdapter.FillPage
        ' Page fill using the cached search name, with the same precondition as Fill(dataSet).
        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString(), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Builds and runs the row query, then adds one dataset row per result row. maxRows below zero
    ''' means all rows; startRow 0 with maxRows of zero or more uses TOP; a later page uses nested
    ''' TOP queries.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' The Filter text is placed right after WHERE, ahead of the fixed conditions: active
        ' company, a visible company type named 'Customer', and the name match.
        m_WhereString = " WHERE " + filterString + "  (T6.[CompanyIsActive] = 1) AND (T7.[CompanyTypeShow] = 1) AND (T6.[CompanyName] " & _
                            "like '%' + @strCompanyName + '%') AND (T7.[CompanyTypeName] = 'Customer')"


        ' Execute
        If maxRows >= 0 Then
            ' The first page only needs TOP maxRows over the ordered result.
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[AddressID], TM1.[CompanyID], T6.[CompanyCode], T6.[CompanyName], T6.[CompanyABN], T6.[CompanyDate], T6.[CompanyIsActive], T6.[CompanyNote], T7.[CompanyTypeName], " & _
                            "T6.[CompanyWebsite], TM1.[AddressLine1], TM1.[AddressLine2], T2.[SuburbName], T4.[PostcodeNumber], T3.[StateName], T5.[CountryName], TM1.[SuburbID], TM1.[StateID], TM1.[PostcodeID], " & _
                            "TM1.[CountryID], T6.[CompanyTypeID], T7.[CompanyTypeShow] FROM (((((([xAddresses] TM1 INNER JOIN [xSuburbs] T2 ON T2.[SuburbID] = TM1.[SuburbID]) INNER JOIN [xStates] T3 ON T3.[StateID] = TM1.[StateID]) " & _
                            "INNER JOIN [xPostcodes] T4 ON T4.[PostcodeID] = TM1.[PostcodeID]) INNER JOIN [xCountries] T5 ON T5.[CountryID] = TM1.[CountryID]) " & _
                            "INNER JOIN [xCompanies] T6 ON T6.[CompanyID] = TM1.[CompanyID]) INNER JOIN [xCompanyTypes] T7 ON T7.[CompanyTypeID] = T6.[CompanyTypeID])" & m_WhereString & orderString
            Else
                ' Because m_WhereString always carries the fixed conditions, it is never blank
                ' here, so the paging sub-condition is joined with AND.
                If m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c) Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' The page size is derived from a fresh count. Example: 25 matches, startRow 20,
                ' maxRows 10 gives 25 >= 30 false and 25 >= 20 true, so 5 rows remain; with 15
                ' matches it gives 0.
                m_RecordCount = GetInternalRecordCount(AV8strComp)
                m_TopRowCount = CInt(IIf(m_RecordCount >= startRow + maxRows, maxRows, IIf(m_RecordCount >= startRow, m_RecordCount - startRow, 0)))
                ' A page that starts past the last match returns without running the row query,
                ' leaving the set unchanged.
                If m_TopRowCount = 0 Then
                    Return
                End If
                ' Selects rows whose AddressID is among the first maxRows IDs that are not among
                ' the first startRow IDs, both under the same WHERE and order, then orders the
                ' final result again.
                scmdbuf = "SELECT TM1.[AddressID], TM1.[CompanyID], T6.[CompanyCode], T6.[CompanyName], T6.[CompanyABN], T6.[CompanyDate], T6.[CompanyIsActive], T6.[CompanyNote], T7.[CompanyTypeName], " & _
                            "T6.[CompanyWebsite], TM1.[AddressLine1], TM1.[AddressLine2], T2.[SuburbName], T4.[PostcodeNumber], T3.[StateName], T5.[CountryName], TM1.[SuburbID], TM1.[StateID], TM1.[PostcodeID], " & _
                            "TM1.[CountryID], T6.[CompanyTypeID], T7.[CompanyTypeShow] FROM (((((([xAddresses] TM1 INNER JOIN [xSuburbs] T2 ON T2.[SuburbID] = TM1.[SuburbID]) INNER JOIN [xStates] T3 ON T3.[StateID] = TM1.[StateID]) " & _
                            "INNER JOIN [xPostcodes] T4 ON T4.[PostcodeID] = TM1.[PostcodeID]) INNER JOIN [xCountries] T5 ON T5.[CountryID] = TM1.[CountryID]) INNER JOIN [xCompanies] T6 ON T6.[CompanyID] = TM1.[CompanyID]) " & _
                            "INNER JOIN [xCompanyTypes] T7 ON T7.[CompanyTypeID] = T6.[CompanyTypeID]) WHERE TM1.[AddressID] " & _
                            "IN ( SELECT TOP " & maxRows.ToString & " TM1.[AddressID]  FROM (((((([xAddresses] TM1 INNER JOIN [xSuburbs] T2 ON T2.[SuburbID] = TM1.[SuburbID]) " & _
                            "INNER JOIN [xStates] T3 ON T3.[StateID] = TM1.[StateID]) INNER JOIN [xPostcodes] T4 ON T4.[PostcodeID] = TM1.[PostcodeID]) INNER JOIN [xCountries] T5 ON T5.[CountryID] = TM1.[CountryID]) " & _
                            "INNER JOIN [xCompanies] T6 ON T6.[CompanyID] = TM1.[CompanyID]) INNER JOIN [xCompanyTypes] T7 ON T7.[CompanyTypeID] = T6.[CompanyTypeID])" & m_WhereString & sWhereSep & _
                            "TM1.[AddressID] NOT IN ( SELECT TOP " & startRow.ToString & " TM1.[AddressID]  FROM (((((([xAddresses] TM1 INNER JOIN [xSuburbs] T2 ON T2.[SuburbID] = TM1.[SuburbID]) " & _
                            "INNER JOIN [xStates] T3 ON T3.[StateID] = TM1.[StateID]) INNER JOIN [xPostcodes] T4 ON T4.[PostcodeID] = TM1.[PostcodeID]) INNER JOIN [xCountries] T5 ON T5.[CountryID] = TM1.[CountryID]) " & _
                            "INNER JOIN [xCompanies] T6 ON T6.[CompanyID] = TM1.[CompanyID]) INNER JOIN [xCompanyTypes] T7 ON T7.[CompanyTypeID] = T6.[CompanyTypeID])" & m_WhereString & orderString & ")" & orderString & ")" & orderString
            End If
        Else
            ' With no limit, every matching row is selected in the requested order.
            scmdbuf = "SELECT TM1.[AddressID], TM1.[CompanyID], T6.[CompanyCode], T6.[CompanyName], T6.[CompanyABN], T6.[CompanyDate], T6.[CompanyIsActive], T6.[CompanyNote], T7.[CompanyTypeName], " & _
                            "T6.[CompanyWebsite], TM1.[AddressLine1], TM1.[AddressLine2], T2.[SuburbName], T4.[PostcodeNumber], T3.[StateName], T5.[CountryName], TM1.[SuburbID], TM1.[StateID], TM1.[PostcodeID], " & _
                            "TM1.[CountryID], T6.[CompanyTypeID], T7.[CompanyTypeShow] FROM (((((([xAddresses] TM1 INNER JOIN [xSuburbs] T2 ON T2.[SuburbID] = TM1.[SuburbID]) INNER JOIN [xStates] T3 ON T3.[StateID] = TM1.[StateID]) " & _
                            "INNER JOIN [xPostcodes] T4 ON T4.[PostcodeID] = TM1.[PostcodeID]) INNER JOIN [xCountries] T5 ON T5.[CountryID] = TM1.[CountryID]) " & _
                            "INNER JOIN [xCompanies] T6 ON T6.[CompanyID] = TM1.[CompanyID]) INNER JOIN [xCompanyTypes] T7 ON T7.[CompanyTypeID] = T6.[CompanyTypeID])" & m_WhereString & orderString & " "
        End If

        ' Set Cursor Definition
        ' Set Cursor Parameters
        cmxAddressesSelect2 = connDefault.GetCommand(scmdbuf, False)
        ' Same single-parameter binding as the count query; every query shape refers to
        ' @strCompanyName only through m_WhereString.
        If cmxAddressesSelect2.IDbCommand.Parameters.Count = 0 Then
            cmxAddressesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strCompanyName", DbType.String, 50))
        End If
        ' Binds the name saved by Fill or FillPage, padded the same way as in
        ' GetInternalRecordCount.
        lV8strComp = StringUtil.PadRight(StringUtil.RTrim(AV8strComp), 50, "%")
        cmxAddressesSelect2.SetParameter(0, lV8strComp)

        ' Execute Cursor
        cmxAddressesSelect2.ErrorMask = cmxAddressesSelect2.ErrorMask Or ErrorMask.FailOnError
        xAddressesSelect2 = cmxAddressesSelect2.FetchData()
        Dim I As Integer = 0
        ' HasMoreRows starts from the fetch and is refreshed by Read at the end of each pass, so
        ' the current reader row is copied before moving on.
        Do While cmxAddressesSelect2.HasMoreRows AndAlso I <> maxRows
            ' Populate storage variables with values from select (used by non-dataset select, eg GetString()
            ' Bind Field
            m_CompanyID = dsDefault.Db.GetInt64(xAddressesSelect2, 1, m__CompanyIDIsNull)
            ' Column positions follow the SELECT list: 0 is AddressID, 1 to 15 are the report
            ' columns, 16 to 21 are the foreign keys and CompanyTypeShow.
            m_CompanyCode = dsDefault.Db.GetString(xAddressesSelect2, 2, m__CompanyCodeIsNull)
            m_CompanyName = dsDefault.Db.GetString(xAddressesSelect2, 3, m__CompanyNameIsNull)
            m_CompanyABN = dsDefault.Db.GetString(xAddressesSelect2, 4, m__CompanyABNIsNull)
            m_CompanyDate = dsDefault.Db.GetDateTime(xAddressesSelect2, 5, m__CompanyDateIsNull)
            m_CompanyIsActive = dsDefault.Db.GetBoolean(xAddressesSelect2, 6, m__CompanyIsActiveIsNull)
            m_CompanyNote = dsDefault.Db.GetString(xAddressesSelect2, 7, m__CompanyNoteIsNull)
            m_CompanyTypeName = dsDefault.Db.GetString(xAddressesSelect2, 8, m__CompanyTypeNameIsNull)
            m_CompanyWebsite = dsDefault.Db.GetString(xAddressesSelect2, 9, m__CompanyWebsiteIsNull)
            m_AddressLine1 = dsDefault.Db.GetString(xAddressesSelect2, 10, m__AddressLine1IsNull)
            m_AddressLine2 = dsDefault.Db.GetString(xAddressesSelect2, 11, m__AddressLine2IsNull)
            m_SuburbName = dsDefault.Db.GetString(xAddressesSelect2, 12, m__SuburbNameIsNull)
            m_PostcodeNumber = dsDefault.Db.GetString(xAddressesSelect2, 13, m__PostcodeNumberIsNull)
            m_StateName = dsDefault.Db.GetString(xAddressesSelect2, 14, m__StateNameIsNull)
            m_CountryName = dsDefault.Db.GetString(xAddressesSelect2, 15, m__CountryNameIsNull)
            m_SuburbID = dsDefault.Db.GetInt64(xAddressesSelect2, 16, m__SuburbIDIsNull)
            m_StateID = dsDefault.Db.GetInt64(xAddressesSelect2, 17, m__StateIDIsNull)
            m_PostcodeID = dsDefault.Db.GetInt64(xAddressesSelect2, 18, m__PostcodeIDIsNull)
            m_CountryID = dsDefault.Db.GetInt64(xAddressesSelect2, 19, m__CountryIDIsNull)
            m_CompanyTypeID = dsDefault.Db.GetInt64(xAddressesSelect2, 20, m__CompanyTypeIDIsNull)
            m_CompanyTypeShow = dsDefault.Db.GetBoolean(xAddressesSelect2, 21, m__CompanyTypeShowIsNull)

            m_SuburbName = dsDefault.Db.GetString(xAddressesSelect2, 12, m__SuburbNameIsNull)
            m_StateName = dsDefault.Db.GetString(xAddressesSelect2, 14, m__StateNameIsNull)
            m_PostcodeNumber = dsDefault.Db.GetString(xAddressesSelect2, 13, m__PostcodeNumberIsNull)
            m_CountryName = dsDefault.Db.GetString(xAddressesSelect2, 15, m__CountryNameIsNull)

            m_CompanyCode = dsDefault.Db.GetString(xAddressesSelect2, 2, m__CompanyCodeIsNull)
            m_CompanyName = dsDefault.Db.GetString(xAddressesSelect2, 3, m__CompanyNameIsNull)
            m_CompanyABN = dsDefault.Db.GetString(xAddressesSelect2, 4, m__CompanyABNIsNull)
            m_CompanyDate = dsDefault.Db.GetDateTime(xAddressesSelect2, 5, m__CompanyDateIsNull)
            m_CompanyIsActive = dsDefault.Db.GetBoolean(xAddressesSelect2, 6, m__CompanyIsActiveIsNull)
            m_CompanyNote = dsDefault.Db.GetString(xAddressesSelect2, 7, m__CompanyNoteIsNull)
            m_CompanyWebsite = dsDefault.Db.GetString(xAddressesSelect2, 9, m__CompanyWebsiteIsNull)
            m_CompanyTypeID = dsDefault.Db.GetInt64(xAddressesSelect2, 20, m__CompanyTypeIDIsNull)
            m_CompanyTypeName = dsDefault.Db.GetString(xAddressesSelect2, 8, m__CompanyTypeNameIsNull)
            m_CompanyTypeShow = dsDefault.Db.GetBoolean(xAddressesSelect2, 21, m__CompanyTypeShowIsNull)

            ' Only CompanyID through CountryName are copied into the new row; IIf evaluates both
            ' arguments, and the null flag picks DBNull or the read value.
            rowxAddresses = vwReportCustomersSet.xAddresses.NewxAddressesRow()
            rowxAddresses.Item("CompanyID") = IIf(m__CompanyIDIsNull, DBNull.Value, m_CompanyID)
            rowxAddresses.Item("CompanyCode") = IIf(m__CompanyCodeIsNull, DBNull.Value, m_CompanyCode)
            rowxAddresses.Item("CompanyName") = IIf(m__CompanyNameIsNull, DBNull.Value, m_CompanyName)
            rowxAddresses.Item("CompanyABN") = IIf(m__CompanyABNIsNull, DBNull.Value, m_CompanyABN)
            rowxAddresses.Item("CompanyDate") = IIf(m__CompanyDateIsNull, DBNull.Value, m_CompanyDate)
            rowxAddresses.Item("CompanyIsActive") = IIf(m__CompanyIsActiveIsNull, DBNull.Value, m_CompanyIsActive)
            rowxAddresses.Item("CompanyNote") = IIf(m__CompanyNoteIsNull, DBNull.Value, m_CompanyNote)
            rowxAddresses.Item("CompanyTypeName") = IIf(m__CompanyTypeNameIsNull, DBNull.Value, m_CompanyTypeName)
            rowxAddresses.Item("CompanyWebsite") = IIf(m__CompanyWebsiteIsNull, DBNull.Value, m_CompanyWebsite)
            rowxAddresses.Item("AddressLine1") = IIf(m__AddressLine1IsNull, DBNull.Value, m_AddressLine1)
            rowxAddresses.Item("AddressLine2") = IIf(m__AddressLine2IsNull, DBNull.Value, m_AddressLine2)
            rowxAddresses.Item("SuburbName") = IIf(m__SuburbNameIsNull, DBNull.Value, m_SuburbName)
            rowxAddresses.Item("PostcodeNumber") = IIf(m__PostcodeNumberIsNull, DBNull.Value, m_PostcodeNumber)
            rowxAddresses.Item("StateName") = IIf(m__StateNameIsNull, DBNull.Value, m_StateName)
            rowxAddresses.Item("CountryName") = IIf(m__CountryNameIsNull, DBNull.Value, m_CountryName)

            ' Add the Row to Dataset
            AddRowXaddresses()

            I = I + 1
            ' Advances the reader; when it returns False the loop ends.
            cmxAddressesSelect2.HasMoreRows = xAddressesSelect2.Read()
        Loop
        xAddressesSelect2.Close()

        ' Releases the data store here as well as in the caller's Finally.
        Cleanup()
    End Sub

    ''' <summary>
    ''' Disposes the shared data store; every public fill and count path reaches it through Finally.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Adds the row built in executePrivate to the xAddresses table.
    ''' </summary>
    Private Sub AddRowXaddresses()
        ' Add the Row to Dataset
        ' Remember to Refer to it As [Rowname] else [XxxRow] is returned
        vwReportCustomersSet.xAddresses.AddxAddressesRow(rowxAddresses)
        ' Marks the row Unchanged so the filled set shows no pending inserts.
        rowxAddresses.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Setting a filter also rebuilds filterString, which executePrivate places at the start of its
    ''' WHERE clause on the next fill.
    ''' </summary>
    Public Property Filter() As String Implements IvwReportCustomersDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal value As String)
            filterCondition = value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ' Default order for table xAddresses
    Private Sub Init_order_Xaddresses()
        ' Default order is empty, meaning no ORDER BY.
        Order = New ArrayList
    End Sub

    ''' <summary>
    ''' The enum value indexes the shared attributeNames array, so both must list the 15 columns in
    ''' the same order, e.g. CompanyName gives "T6.[CompanyName]".
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
        Return attributeNames(attributeValue)
    End Function

    ''' <summary>
    ''' Resets every scratch and bound-field member so nothing carries over from a previous fill;
    ''' AV8strComp is cleared here and set again by the caller right after.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance

        ' Both resource managers are created on each fill.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        AV8strComp = ""
        scmdbuf = ""
        m_WhereString = ""
        lV8strComp = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__CompanyIDIsNull = False
        m_CompanyID = 0
        m__CompanyCodeIsNull = False
        m_CompanyCode = ""
        m__CompanyNameIsNull = False
        m_CompanyName = ""
        m__CompanyABNIsNull = False
        m_CompanyABN = ""
        m__CompanyDateIsNull = False
        m_CompanyDate = Date.MinValue
        m__CompanyIsActiveIsNull = False
        m_CompanyIsActive = False
        m__CompanyNoteIsNull = False
        m_CompanyNote = ""
        m__CompanyTypeNameIsNull = False
        m_CompanyTypeName = ""
        m__CompanyWebsiteIsNull = False
        m_CompanyWebsite = ""
        m__AddressLine1IsNull = False
        m_AddressLine1 = ""
        m__AddressLine2IsNull = False
        m_AddressLine2 = ""
        m__SuburbNameIsNull = False
        m_SuburbName = ""
        m__PostcodeNumberIsNull = False
        m_PostcodeNumber = ""
        m__StateNameIsNull = False
        m_StateName = ""
        m__CountryNameIsNull = False
        m_CountryName = ""
        m__SuburbIDIsNull = False
        m_SuburbID = 0
        m__StateIDIsNull = False
        m_StateID = 0
        m__PostcodeIDIsNull = False
        m_PostcodeID = 0
        m__CountryIDIsNull = False
        m_CountryID = 0
        m__CompanyTypeIDIsNull = False
        m_CompanyTypeID = 0
        m__CompanyTypeShowIsNull = False
        m_CompanyTypeShow = False
        ' When no transaction was set, the one stored in the thread's named slot (possibly
        ' Nothing) is picked up, so queries take part in that transaction.
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' Sortable columns; each value's position matches its SQL text in attributeNames.
    ''' </summary>
    Public Enum Attribute
        CompanyID
        CompanyCode
        CompanyName
        CompanyABN
        CompanyDate
        CompanyIsActive
        CompanyNote
        CompanyTypeName
        CompanyWebsite
        AddressLine1
        AddressLine2
        SuburbName
        PostcodeNumber
        StateName
        CountryName
    End Enum

    ''' <summary>
    ''' One ORDER BY item: the column, its direction and its SQL text, resolved once from
    ''' attributeNames when the item is built.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ''' <summary>
        ''' The direction is chosen explicitly; GetOrderString compares it with the requested
        ''' direction to decide on DESC.
        ''' </summary>
        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = ascending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Defaults to ascending.
        ''' </summary>
        Public Sub New(ByVal attributeName As Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

End Class
