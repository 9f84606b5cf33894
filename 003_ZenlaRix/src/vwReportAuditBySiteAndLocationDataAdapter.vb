' Reads audit transaction rows for a report from SQL Server into a typed dataset. Each transaction
' is joined to its asset, location, site, asset type, user and transaction type, and rows are
' filtered by partial location, site, asset and transaction-type text plus a date range. Callers
' pass the six filter values to Fill, FillPage or GetRecordCount, which cache them in a reusable
' parameter array, build the SQL text and read rows through executePrivate or
' GetInternalRecordCount, then dispose the data store in Cleanup. Sorting comes from the Order
' list, which GetOrderString turns into ORDER BY text before each fill. The adapter is read-only:
' Update throws, and each added row is accepted at once.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text
Imports System.Collections
Imports System.Resources

''' <summary>
''' Filters, SQL text and row buffers all live in instance fields shared between the public entry
''' points and the private query steps, so overlapping calls on one instance would overwrite each
''' other's state.
''' </summary>
Public Class vwReportAuditBySiteAndLocationDataAdapter : Implements System.Data.IDataAdapter, ZenlaRix.IvwReportAuditBySiteAndLocationDataAdapter
    ''' <summary>
    ''' Target dataset of the current fill; executePrivate adds its rows to this set's eaTransaction
    ''' table.
    ''' </summary>
    Private vwReportAuditBySiteAndLocationSet As vwReportAuditBySiteAndLocationDataSet
    ''' <summary>
    ''' Explicit transaction handed to GetReadWriteConnection; if it is left unset, Initialize takes
    ''' one from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Raw text given to Filter; filterString holds the form produced by
    ''' QueryHelper.AddFilterString, which executePrivate inserts right after WHERE.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' ORDER BY text built from Order at construction and again at the start of each fill;
    ''' reverseOrderString is the same list with every direction flipped.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Built once by GetFillParameters. Positions 0 to 5 are location, site, asset, transaction
    ''' type, start date and end date, and setFillParameters and the parameterless Fill and FillPage
    ''' overloads index the array by these positions.
    ''' </summary>
    Private fillDataParameters As System.Data.Common.DbParameter()
    Private roweaTransaction As vwReportAuditBySiteAndLocationDataSet.eaTransactionRow
    Private m_RecordCount As Integer
    Private m_AssetID As Long
    Private m_LocationID As Long
    Private m_SiteID As Long
    Private m_AssetTypeID As Long
    Private m_UserID As Long
    Private m_TransactionTypeID As Long
    ''' <summary>
    ''' SQL text of the most recent count or select command.
    ''' </summary>
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    Private AV12dateSt As System.DateTime
    Private AV13dateEn As System.DateTime
    Private m_TransactionDate As System.DateTime
    ''' <summary>
    ''' Null flags set by the dsDefault.Db getters for each column of the current row; they decide
    ''' whether a dataset column gets DBNull or the matching m_ value.
    ''' </summary>
    Private m__AssetNoIsNull As Boolean
    Private m__AssetTypeDescriptionIsNull As Boolean
    Private m__UserNameIsNull As Boolean
    Private m__TransactionDateIsNull As Boolean
    Private m__TransactionCommentsIsNull As Boolean
    Private m__AssetIDIsNull As Boolean
    Private m__LocationIDIsNull As Boolean
    Private m__SiteIDIsNull As Boolean
    Private m__AssetTypeIDIsNull As Boolean
    Private m__UserIDIsNull As Boolean
    Private m__TransactionTypeIDIsNull As Boolean
    Private m__TransactionTypeNoIsNull As Boolean
    Private m__SiteNameIsNull As Boolean
    Private m__LocationNameIsNull As Boolean
    ''' <summary>
    ''' Filter text exactly as the caller passed it; executePrivate trims and pads these values into
    ''' the lV fields before binding.
    ''' </summary>
    Private AV8strLoca As String
    Private AV9strSite As String
    Private AV10strAss As String
    Private AV11strTra As String
    ''' <summary>
    ''' LIKE arguments: the caller's text with trailing spaces removed, then padded with percent
    ''' signs to 50 characters.
    ''' </summary>
    Private lV8strLoca As String
    Private lV9strSite As String
    Private lV11strTra As String
    Private lV10strAss As String
    Private m_AssetNo As String
    Private m_AssetTypeDescription As String
    Private m_UserName As String
    Private m_TransactionComments As String
    Private m_TransactionTypeNo As String
    Private m_SiteName As String
    Private m_LocationName As String
    ''' <summary>
    ''' Data store created once in the constructor and disposed by Cleanup after each fill or count.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaTransactionSelect1 As Deklarit.Data.ReadWriteCommand
    Private eaTransactionSelect1 As System.Data.IDataReader
    Private cmeaTransactionSelect2 As Deklarit.Data.ReadWriteCommand
    Private eaTransactionSelect2 As System.Data.IDataReader
    ''' <summary>
    ''' SQL column expressions indexed by the Attribute enum, so their order must match enum values
    ''' 0 to 4. OrderAttribute reads them to build ORDER BY terms, and the aliases T2, T5, T6 and
    ''' TM1 match those in the select text of executePrivate.
    ''' </summary>
    Private Shared attributeNames As String() = New String() {"T2.[AssetNo" & _
        "]", "T5.[AssetTypeDescription]", "T6.[UserName]", "TM1.[TransactionDate]", "TM1.[TransactionComments]"}
    ''' <summary>
    ''' Binds the store to the configured connection string and to the same transaction slot name
    ''' that Initialize reads, then sets the default order so the newest transaction comes first.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), _
            "System.Data.SqlClient", ZenlaRix.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        init_order_Eatransaction()
        ' With the default order (TransactionDate, descending) and AscendingOrder True, this
        ' yields " ORDER BY  TM1.[TransactionDate] DESC"; the reverse string has the same text
        ' without DESC.
        Me.orderString = vwReportAuditBySiteAndLocationDataAdapter.GetOrderString(Me.Order, True)
        Me.reverseOrderString = vwReportAuditBySiteAndLocationDataAdapter.GetOrderString(Me.Order, False)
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
    ''' List of OrderAttribute items; replacing or editing it takes effect at the next fill, because
    ''' each fill rebuilds both order strings.
    ''' </summary>
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' Turns an order list into ORDER BY text. Each item whose own direction equals AscendingOrder
    ''' is emitted plain and every other item gets DESC, so passing False inverts every direction.
    ''' An empty list yields an empty string.
    ''' </summary>
    Public Shared Function GetOrderString( _
        ByVal ListOrder As ArrayList, _
        ByVal AscendingOrder As Boolean) As String

        Dim orderString As String = ""
        Dim Separator = ""
        If ListOrder.Count > 0 Then
            Separator = " ORDER BY "
        End If
        Dim om As OrderAttribute
        For Each om In ListOrder
            ' Example: items (AssetNo, ascending) and (TransactionDate, descending) with True give
            ' " ORDER BY  T2.[AssetNo],  TM1.[TransactionDate] DESC"; the separator becomes a
            ' comma after the first item.
            If om.OrderAttributeAscending = AscendingOrder Then
                orderString = orderString & Separator & " " & om.OrderAttributeString
            Else
                orderString += Separator & " " & om.OrderAttributeString & " DESC"
            End If
            Separator = ", "
        Next om
        Return orderString
    End Function
    ''' <summary>
    ''' Mapping is not configurable: the getter always reports Passthrough and any assignment is
    ''' ignored.
    ''' </summary>
    Public Property [MissingMappingAction]() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property
    ''' <summary>
    ''' The getter always reports Ignore and any assignment is ignored.
    ''' </summary>
    Public Property [MissingSchemaAction]() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property
    ''' <summary>
    ''' Returns a new, empty collection on every read, so mappings added through it are not kept.
    ''' </summary>
    Public ReadOnly Property [TableMappings]() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property
    ''' <summary>
    ''' Returns the dataset's existing tables as an array without reading or changing any schema; a
    ''' dataset with no tables gives an empty array.
    ''' </summary>
    Public Overridable Function [FillSchema](ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tlist(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(tlist, 0)
        Return tlist
    End Function
    ''' <summary>
    ''' Read-only adapter: every update attempt throws InvalidOperationException.
    ''' </summary>
    Public Overridable Function [Update](ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function
    ''' <summary>
    ''' Creates the six parameter objects once through the SqlClient provider factory and caches
    ''' them. The names carry no @ prefix, and the objects only hold the last filter values; the SQL
    ''' commands get their own parameters from dsDefault.
    ''' </summary>
    Public Overridable Function [GetFillParameters]() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If (Me.fillDataParameters Is Nothing) Then
            Dim factory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim prmstrLocationName As System.Data.Common.DbParameter = factory.CreateParameter
            prmstrLocationName.ParameterName = "strLocationName"
            prmstrLocationName.DbType = System.Data.DbType.String
            Dim prmstrSiteName As System.Data.Common.DbParameter = factory.CreateParameter
            prmstrSiteName.ParameterName = "strSiteName"
            prmstrSiteName.DbType = System.Data.DbType.String
            Dim prmstrAssetNo As System.Data.Common.DbParameter = factory.CreateParameter
            prmstrAssetNo.ParameterName = "strAssetNo"
            prmstrAssetNo.DbType = System.Data.DbType.String
            Dim prmstrTransactionTypeNo As System.Data.Common.DbParameter = factory.CreateParameter
            prmstrTransactionTypeNo.ParameterName = "strTransactionTypeNo"
            prmstrTransactionTypeNo.DbType = System.Data.DbType.String
            Dim prmdateStart As System.Data.Common.DbParameter = factory.CreateParameter
            prmdateStart.ParameterName = "dateStart"
            prmdateStart.DbType = System.Data.DbType.Date
            Dim prmdateEnd As System.Data.Common.DbParameter = factory.CreateParameter
            prmdateEnd.ParameterName = "dateEnd"
            prmdateEnd.DbType = System.Data.DbType.Date
            Me.fillDataParameters = New System.Data.Common.DbParameter() {prmstrLocationName, prmstrSiteName, prmstrAssetNo, prmstrTransactionTypeNo, prmdateStart, prmdateEnd}
        End If
        Return Me.fillDataParameters
    End Function
    ''' <summary>
    ''' Records the filter values in the cached array so that the parameterless Fill and FillPage
    ''' overloads can replay them later.
    ''' </summary>
    Private Sub setFillParameters( _
        ByVal strLocationName As String, _
        ByVal strSiteName As String, _
        ByVal strAssetNo As String, _
        ByVal strTransactionTypeNo As String, _
        ByVal dateStart As System.DateTime, _
        ByVal dateEnd As System.DateTime)
        If (Me.fillDataParameters Is Nothing) Then
            GetFillParameters()
        End If
        Me.fillDataParameters(0).Value = strLocationName
        Me.fillDataParameters(1).Value = strSiteName
        Me.fillDataParameters(2).Value = strAssetNo
        Me.fillDataParameters(3).Value = strTransactionTypeNo
        Me.fillDataParameters(4).Value = dateStart
        Me.fillDataParameters(5).Value = dateEnd
    End Sub
    ''' <summary>
    ''' Full fill: resets state, opens a connection inside the current transaction, stores the
    ''' filters, rebuilds the order text and reads every matching row, with maxRows -1 meaning no
    ''' limit. It always returns 0, not the row count, and Cleanup runs even if the query throws.
    ''' </summary>
    Public Overridable Function [Fill]( _
        ByVal dataSet As vwReportAuditBySiteAndLocationDataSet, _
        ByVal strLocationName As String, _
        ByVal strSiteName As String, _
        ByVal strAssetNo As String, _
        ByVal strTransactionTypeNo As String, _
        ByVal dateStart As System.DateTime, _
        ByVal dateEnd As System.DateTime) As Integer Implements ZenlaRix.IvwReportAuditBySiteAndLocationDataAdapter.Fill
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' Rows are added to the caller's dataset itself.
        Me.vwReportAuditBySiteAndLocationSet = dataSet
        setFillParameters(strLocationName, strSiteName, strAssetNo, strTransactionTypeNo, dateStart, dateEnd)
        AV8strLoca = strLocationName
        AV9strSite = strSiteName
        AV10strAss = strAssetNo
        AV11strTra = strTransactionTypeNo
        AV12dateSt = Deklarit.Utils.DateTimeUtil.ResetTime(dateStart)
        AV13dateEn = Deklarit.Utils.DateTimeUtil.ResetTime(dateEnd)
        Me.orderString = vwReportAuditBySiteAndLocationDataAdapter.GetOrderString(Me.Order, True)
        Me.reverseOrderString = vwReportAuditBySiteAndLocationDataAdapter.GetOrderString(Me.Order, False)
        Try
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Same steps as Fill, but passes the window to executePrivate. startRow is zero-based, so
    ''' startRow 20 with maxRows 10 returns rows 21 to 30 of the ordered result.
    ''' </summary>
    Public Overridable Function [FillPage]( _
        ByVal dataSet As vwReportAuditBySiteAndLocationDataSet, _
        ByVal strLocationName As String, _
        ByVal strSiteName As String, _
        ByVal strAssetNo As String, _
        ByVal strTransactionTypeNo As String, _
        ByVal dateStart As System.DateTime, _
        ByVal dateEnd As System.DateTime, _
        ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer Implements ZenlaRix.IvwReportAuditBySiteAndLocationDataAdapter.FillPage
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.vwReportAuditBySiteAndLocationSet = dataSet
        setFillParameters(strLocationName, strSiteName, strAssetNo, strTransactionTypeNo, dateStart, dateEnd)
        AV8strLoca = strLocationName
        AV9strSite = strSiteName
        AV10strAss = strAssetNo
        AV11strTra = strTransactionTypeNo
        AV12dateSt = Deklarit.Utils.DateTimeUtil.ResetTime(dateStart)
        AV13dateEn = Deklarit.Utils.DateTimeUtil.ResetTime(dateEnd)
        Me.orderString = vwReportAuditBySiteAndLocationDataAdapter.GetOrderString(Me.Order, True)
        Me.reverseOrderString = vwReportAuditBySiteAndLocationDataAdapter.GetOrderString(Me.Order, False)
        Try
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Counts matching rows without filling a dataset. It also stores the filters, so a later
    ''' parameterless Fill or FillPage uses the same values. It does not call Initialize, so the
    ''' connection uses whatever Transaction already holds.
    ''' </summary>
    Public Overridable Function [GetRecordCount]( _
        ByVal strLocationName As String, _
        ByVal strSiteName As String, _
        ByVal strAssetNo As String, _
        ByVal strTransactionTypeNo As String, _
        ByVal dateStart As System.DateTime, _
        ByVal dateEnd As System.DateTime) As Integer Implements ZenlaRix.IvwReportAuditBySiteAndLocationDataAdapter.GetRecordCount
        Try
            setFillParameters(strLocationName, strSiteName, strAssetNo, strTransactionTypeNo, dateStart, dateEnd)
            Return GetInternalRecordCount(strLocationName, strSiteName, strAssetNo, strTransactionTypeNo, dateStart, dateEnd)
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Builds a COUNT(*) over the same six joins and six conditions as executePrivate, using alias
    ''' T1 for the transaction table. The Filter text is not part of this query, and the dates are
    ''' bound as given rather than passed through ResetTime.
    ''' </summary>
    Private Function [GetInternalRecordCount]( _
        ByVal strLocationName As String, _
        ByVal strSiteName As String, _
        ByVal strAssetNo As String, _
        ByVal strTransactionTypeNo As String, _
        ByVal dateStart As System.DateTime, _
        ByVal dateEnd As System.DateTime) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Dim queryWhere As String = " WHERE (T1.[TransactionDate] <= @dateEnd) AND (T3.[LocationName] li" & _
            "ke '%' + @strLocationName + '%') AND (T4.[SiteName] like '%' + @strSiteName + '%'" & _
            ") AND (T7.[TransactionTypeNo] like '%' + @strTransactionTypeNo + '%') AND (T2.[As" & _
            "setNo] like '%' + @strAssetNo + '%') AND (T1.[TransactionDate] >= @dateStart)"
        Me.scmdbuf = "SELECT COUNT(*) FROM (((((([eaTransaction] T1 INNER JOIN [eaAsset] T2 ON T2.[Ass" & _
            "etID] = T1.[AssetID]) INNER JOIN [eaLocation] T3 ON T3.[LocationID] = T2.[Locatio" & _
            "nID]) INNER JOIN [eaSite] T4 ON T4.[SiteID] = T3.[SiteID]) INNER JOIN [eaAssetTyp" & _
            "e] T5 ON T5.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [xUsers] T6 ON T6.[UserI" & _
            "D] = T1.[UserID]) INNER JOIN [eaTransactionTypes] T7 ON T7.[TransactionTypeID] = " & _
            "T1.[TransactionTypeID])" & queryWhere & "  "
        Me.cmeaTransactionSelect1 = connDefault.GetCommand(Me.scmdbuf, False)
        ' Parameters are added only when the command arrives without any; their order here must
        ' match the indices 0 to 5 used by the SetParameter calls below.
        If (Me.cmeaTransactionSelect1.IDbCommand.Parameters.Count = 0) Then
            Me.cmeaTransactionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@dateEnd", DbType.Date))
            Me.cmeaTransactionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
            Me.cmeaTransactionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
            Me.cmeaTransactionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strTransactionTypeNo", DbType.String, 50))
            Me.cmeaTransactionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
            Me.cmeaTransactionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@dateStart", DbType.Date))
        End If
        ' Example: " North  " is trimmed on the right to " North" and padded with 44 percent signs
        ' to 50 characters. Inside LIKE '%' + value + '%' the extra signs still match any suffix,
        ' and an empty filter becomes 50 percent signs, which matches any non-null name.
        lV8strLoca = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strLocationName), 50, "%")
        Me.lV9strSite = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strSiteName), 50, "%")
        Me.lV11strTra = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strTransactionTypeNo), 50, "%")
        Me.lV10strAss = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strAssetNo), 50, "%")
        Me.cmeaTransactionSelect1.SetParameterDateObject(0, dateEnd)
        Me.cmeaTransactionSelect1.SetParameter(1, lV8strLoca)
        Me.cmeaTransactionSelect1.SetParameter(2, lV9strSite)
        Me.cmeaTransactionSelect1.SetParameter(3, lV11strTra)
        Me.cmeaTransactionSelect1.SetParameter(4, lV10strAss)
        Me.cmeaTransactionSelect1.SetParameterDateObject(5, dateStart)
        Me.cmeaTransactionSelect1.ErrorMask = Me.cmeaTransactionSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        Me.eaTransactionSelect1 = Me.cmeaTransactionSelect1.FetchData
        ' COUNT(*) returns one row; a DBNull in it is treated as 0.
        If Me.eaTransactionSelect1.IsDBNull(0) Then
            Me.m_RecordCount = 0
        Else
            Me.m_RecordCount = Me.eaTransactionSelect1.GetInt32(0)
        End If
        Me.eaTransactionSelect1.Close()
        Return Me.m_RecordCount
    End Function
    ''' <summary>
    ''' Framework entry point. A typed dataset is filled directly; any other dataset is filled
    ''' through a temporary typed one that is then merged in. Both paths replay the cached filters,
    ''' so they throw ArgumentException if the parameter array was never created.
    ''' </summary>
    Public Overridable Function [Fill](ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, ZenlaRix.IvwReportAuditBySiteAndLocationDataAdapter.Fill
        Me.vwReportAuditBySiteAndLocationSet = TryCast(dataSet, vwReportAuditBySiteAndLocationDataSet)
        If (Not (Me.vwReportAuditBySiteAndLocationSet) Is Nothing) Then
            Return Fill(Me.vwReportAuditBySiteAndLocationSet)
        Else
            Me.vwReportAuditBySiteAndLocationSet = New vwReportAuditBySiteAndLocationDataSet
            Fill(Me.vwReportAuditBySiteAndLocationSet)
            ' Merge copies the typed rows into the caller's dataset; the return value stays 0.
            dataSet.Merge(Me.vwReportAuditBySiteAndLocationSet)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Paged counterpart of the untyped Fill, with the same merge behaviour.
    ''' </summary>
    Public Overridable Function [FillPage](ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ZenlaRix.IvwReportAuditBySiteAndLocationDataAdapter.FillPage
        Me.vwReportAuditBySiteAndLocationSet = TryCast(dataSet, vwReportAuditBySiteAndLocationDataSet)
        If (Not (Me.vwReportAuditBySiteAndLocationSet) Is Nothing) Then
            Return FillPage(Me.vwReportAuditBySiteAndLocationSet, startRow, maxRows)
        Else
            Me.vwReportAuditBySiteAndLocationSet = New vwReportAuditBySiteAndLocationDataSet
            FillPage(Me.vwReportAuditBySiteAndLocationSet, startRow, maxRows)
            dataSet.Merge(Me.vwReportAuditBySiteAndLocationSet)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Replays the cached filter values. The dates go through ToString and DateTime.Parse, so they
    ''' are re-read under the current culture. Throws ArgumentException when the parameter array has
    ''' not been created.
    ''' </summary>
    Public Overridable Function [Fill](ByVal dataSet As vwReportAuditBySiteAndLocationDataSet) As Integer Implements ZenlaRix.IvwReportAuditBySiteAndLocationDataAdapter.Fill
        If (Not (Me.fillDataParameters) Is Nothing) Then
            Fill(dataSet, Me.fillDataParameters(0).Value.ToString, Me.fillDataParameters(1).Value.ToString, Me.fillDataParameters(2).Value.ToString, Me.fillDataParameters(3).Value.ToString, DateTime.Parse(Me.fillDataParameters(4).Value.ToString), DateTime.Parse(Me.fillDataParameters(5).Value.ToString))
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Paged replay of the cached filters; the values are recovered the same way as in the
    ''' parameterless Fill overload.
    ''' </summary>
    Public Overridable Function [FillPage](ByVal dataSet As vwReportAuditBySiteAndLocationDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ZenlaRix.IvwReportAuditBySiteAndLocationDataAdapter.FillPage
        If (Not (Me.fillDataParameters) Is Nothing) Then
            FillPage(dataSet, Me.fillDataParameters(0).Value.ToString, Me.fillDataParameters(1).Value.ToString, Me.fillDataParameters(2).Value.ToString, Me.fillDataParameters(3).Value.ToString, DateTime.Parse(Me.fillDataParameters(4).Value.ToString), DateTime.Parse(Me.fillDataParameters(5).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Builds and runs the select for the current filters and copies rows into the target dataset.
    ''' A maxRows below zero selects everything, startRow 0 uses TOP, and any other startRow numbers
    ''' the ordered rows with ROW_NUMBER and keeps a window. The AV fields, orderString and
    ''' connDefault must already be set by Fill or FillPage.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' filterString is concatenated directly after WHERE and before the first fixed condition.
        ' The fixed conditions mirror the count query but use alias TM1.
        m_WhereString = (" WHERE " & (filterString & "  (TM1.[TransactionDate] <= @dateEnd) AND (T3.[Locatio" & _
            "nName] like '%' + @strLocationName + '%') AND (T4.[SiteName] like '%' + @strSiteN" & _
            "ame + '%') AND (T7.[TransactionTypeNo] like '%' + @strTransactionTypeNo + '%') AN" & _
            "D (T2.[AssetNo] like '%' + @strAssetNo + '%') AND (TM1.[TransactionDate] >= @date" & _
            "Start)"))
        If (maxRows >= 0) Then
            ' Example: startRow 0 and maxRows 10 give SELECT TOP 10 followed by the joins, the
            ' where text and the order text.
            If (startRow = 0) Then
                scmdbuf = ("SELECT TOP " & _
                                (maxRows.ToString & ("  TM1.[TransactionID], T2.[AssetNo], T5.[AssetTypeDescription], T6.[UserNam" & _
                                "e], TM1.[TransactionDate], TM1.[TransactionComments], TM1.[AssetID], T2.[LocationID]" & _
                                ", T3.[SiteID], T2.[AssetTypeID], TM1.[UserID], TM1.[TransactionTypeID], T7.[Transactio" & _
                                "nTypeNo], T4.[SiteName], T3.[LocationName]  FROM (((((([eaTransaction] TM1 INNER JOIN " & _
                                "[eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaLocation] T3 ON T3.[Locati" & _
                                "onID] = T2.[LocationID]) INNER JOIN [eaSite] T4 ON T4.[SiteID] = T3.[SiteID]) INNER JO" & _
                                "IN [eaAssetType] T5 ON T5.[AssetTypeID] = T2.[AssetTypeID]) INNER JOIN [xUsers] T6 ON " & _
                                "T6.[UserID] = TM1.[UserID]) INNER JOIN [eaTransactionTypes] T7 ON T7.[TransactionTypeI" & _
                                "D] = TM1.[TransactionTypeID])" & m_WhereString))) & orderString
            Else
                If (String.Compare(m_WhereString.TrimEnd(New Char() {ChrW(32)}), "".TrimEnd(New Char() {ChrW(32)})) = 0) Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' The order text goes inside OVER, so DK_PAGENUM follows the report order. The
                ' outer BETWEEN is inclusive and one-based, so startRow 5 with maxRows 3 keeps
                ' rows 6, 7 and 8.
                scmdbuf = (" SELECT * FROM ( SELECT  TM1.[TransactionID], T2.[AssetNo], T5.[Ass" & _
                            "etTypeDescription], T6.[UserName], TM1.[TransactionDate], TM1.[TransactionComment" & _
                            "s], TM1.[AssetID], T2.[LocationID], T3.[SiteID], T2.[AssetTypeID], TM1.[UserID], " & _
                            "TM1.[TransactionTypeID], T7.[TransactionTypeNo], T4.[SiteName], T3.[LocationName]" & _
                            ", ROW_NUMBER() OVER  ( " & (orderString & (" ) AS DK_PAGENUM   FROM (((((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) " & _
                            "INNER JOIN [eaLocation] T3 ON T3.[LocationID] = T2.[LocationID]) INNER JOIN [eaSite" & _
                            "] T4 ON T4.[SiteID] = T3.[SiteID]) INNER JOIN [eaAssetType] T5 ON T5.[AssetTypeID]" & _
                            " = T2.[AssetTypeID]) INNER JOIN [xUsers] T6 ON T6.[UserID] = TM1.[UserID]) INNER J" & _
                            "OIN [eaTransactionTypes] T7 ON T7.[TransactionTypeID] = TM1.[TransactionTypeID]) " & m_WhereString))) & (" ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & ((startRow + 1).ToString & (" AND " & (startRow + maxRows).ToString)))
            End If
        Else
            ' Unlimited form: a plain select with the where text and the order text.
            scmdbuf = ("SELECT TM1.[TransactionID], T2.[AssetNo], T5.[AssetTypeDescr" & _
                            "iption], T6.[UserName], TM1.[TransactionDate], TM1.[TransactionComments], TM1.[As" & _
                            "setID], T2.[LocationID], T3.[SiteID], T2.[AssetTypeID], TM1.[UserID], TM1.[Transac" & _
                            "tionTypeID], T7.[TransactionTypeNo], T4.[SiteName], T3.[LocationName] FROM ((((((" & _
                            "[eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNE" & _
                            "R JOIN [eaLocation] T3 ON T3.[LocationID] = T2.[LocationID]) INNER JOIN [eaSite] " & _
                            "T4 ON T4.[SiteID] = T3.[SiteID]) INNER JOIN [eaAssetType] T5 ON T5.[AssetTypeID] " & _
                            "= T2.[AssetTypeID]) INNER JOIN [xUsers] T6 ON T6.[UserID] = TM1.[UserID]) INNER J" & _
                            "OIN [eaTransactionTypes] T7 ON T7.[TransactionTypeID] = TM1.[TransactionTypeID])" & m_WhereString) & orderString & " "
        End If
        Me.cmeaTransactionSelect2 = connDefault.GetCommand(Me.scmdbuf, False)
        ' As in the count query, parameters are added only to a command that has none, in the
        ' order the indices below expect.
        If (Me.cmeaTransactionSelect2.IDbCommand.Parameters.Count = 0) Then
            Me.cmeaTransactionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@dateEnd", DbType.Date))
            Me.cmeaTransactionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))
            Me.cmeaTransactionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteName", DbType.String, 50))
            Me.cmeaTransactionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strTransactionTypeNo", DbType.String, 50))
            Me.cmeaTransactionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
            Me.cmeaTransactionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@dateStart", DbType.Date))
        End If
        ' The padded LIKE values are rebuilt from the AV fields on every call, in the same way as
        ' in the count query.
        Me.lV8strLoca = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(Me.AV8strLoca), 50, "%")
        Me.lV9strSite = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(Me.AV9strSite), 50, "%")
        Me.lV11strTra = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(Me.AV11strTra), 50, "%")
        Me.lV10strAss = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(Me.AV10strAss), 50, "%")
        ' The end date binds to index 0 and the start date to index 5, following the parameter
        ' order added above.
        Me.cmeaTransactionSelect2.SetParameterDateObject(0, Me.AV13dateEn)
        Me.cmeaTransactionSelect2.SetParameter(1, lV8strLoca)
        Me.cmeaTransactionSelect2.SetParameter(2, lV9strSite)
        Me.cmeaTransactionSelect2.SetParameter(3, lV11strTra)
        Me.cmeaTransactionSelect2.SetParameter(4, lV10strAss)
        Me.cmeaTransactionSelect2.SetParameterDateObject(5, Me.AV12dateSt)
        Me.cmeaTransactionSelect2.ErrorMask = Me.cmeaTransactionSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        ' FetchData runs the command. The loop then reads the current row while HasMoreRows is set
        ' and advances with Read at the end of each pass.
        Me.eaTransactionSelect2 = Me.cmeaTransactionSelect2.FetchData
        Dim iRecOut As Integer = 0
        ' iRecOut stops the loop at maxRows. With maxRows -1 it never matches, so every row is
        ' read; with maxRows 0 the loop does not run at all.
        While Me.cmeaTransactionSelect2.HasMoreRows AndAlso iRecOut <> maxRows
            ' Indices follow the select list, where 0 is TransactionID; each getter also sets the
            ' matching IsNull flag.
            m_AssetNo = dsDefault.Db.GetString(eaTransactionSelect2, 1, m__AssetNoIsNull)
            m_AssetTypeDescription = dsDefault.Db.GetString(eaTransactionSelect2, 2, m__AssetTypeDescriptionIsNull)
            m_UserName = dsDefault.Db.GetString(eaTransactionSelect2, 3, m__UserNameIsNull)
            m_TransactionDate = dsDefault.Db.GetDateTime(eaTransactionSelect2, 4, m__TransactionDateIsNull)
            m_TransactionComments = dsDefault.Db.GetString(eaTransactionSelect2, 5, m__TransactionCommentsIsNull)
            m_AssetID = dsDefault.Db.GetInt64(eaTransactionSelect2, 6, m__AssetIDIsNull)
            m_LocationID = dsDefault.Db.GetInt64(eaTransactionSelect2, 7, m__LocationIDIsNull)
            m_SiteID = dsDefault.Db.GetInt64(eaTransactionSelect2, 8, m__SiteIDIsNull)
            m_AssetTypeID = dsDefault.Db.GetInt64(eaTransactionSelect2, 9, m__AssetTypeIDIsNull)
            m_UserID = dsDefault.Db.GetInt64(eaTransactionSelect2, 10, m__UserIDIsNull)
            m_TransactionTypeID = dsDefault.Db.GetInt64(eaTransactionSelect2, 11, m__TransactionTypeIDIsNull)
            m_TransactionTypeNo = dsDefault.Db.GetString(eaTransactionSelect2, 12, m__TransactionTypeNoIsNull)
            m_SiteName = dsDefault.Db.GetString(eaTransactionSelect2, 13, m__SiteNameIsNull)
            m_LocationName = dsDefault.Db.GetString(eaTransactionSelect2, 14, m__LocationNameIsNull)
            m_AssetNo = dsDefault.Db.GetString(eaTransactionSelect2, 1, m__AssetNoIsNull)
            m_LocationID = dsDefault.Db.GetInt64(eaTransactionSelect2, 7, m__LocationIDIsNull)
            m_AssetTypeID = dsDefault.Db.GetInt64(eaTransactionSelect2, 9, m__AssetTypeIDIsNull)
            m_SiteID = dsDefault.Db.GetInt64(eaTransactionSelect2, 8, m__SiteIDIsNull)
            m_LocationName = dsDefault.Db.GetString(eaTransactionSelect2, 14, m__LocationNameIsNull)
            m_SiteName = dsDefault.Db.GetString(eaTransactionSelect2, 13, m__SiteNameIsNull)
            m_AssetTypeDescription = dsDefault.Db.GetString(eaTransactionSelect2, 2, m__AssetTypeDescriptionIsNull)
            m_UserName = dsDefault.Db.GetString(eaTransactionSelect2, 3, m__UserNameIsNull)
            m_TransactionTypeNo = dsDefault.Db.GetString(eaTransactionSelect2, 12, m__TransactionTypeNoIsNull)
            ' Only the five report columns listed in the Attribute enum are copied to the dataset
            ' row; when an IsNull flag is set, the column gets DBNull instead of the buffered
            ' value.
            roweaTransaction = vwReportAuditBySiteAndLocationSet.eaTransaction.NeweaTransactionRow
            roweaTransaction.Item("AssetNo") = IIf(m__AssetNoIsNull, Convert.DBNull, m_AssetNo)
            roweaTransaction.Item("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, Convert.DBNull, m_AssetTypeDescription)
            roweaTransaction.Item("UserName") = IIf(m__UserNameIsNull, Convert.DBNull, m_UserName)
            roweaTransaction.Item("TransactionDate") = IIf(m__TransactionDateIsNull, Convert.DBNull, m_TransactionDate)
            roweaTransaction.Item("TransactionComments") = IIf(m__TransactionCommentsIsNull, Convert.DBNull, m_TransactionComments)
            AddRoweaTransaction()
            iRecOut = iRecOut + 1
            ' Read moves to the next row and returns False after the last one, which ends the
            ' loop.
            Me.cmeaTransactionSelect2.HasMoreRows = Me.eaTransactionSelect2.Read
        End While
        Me.eaTransactionSelect2.Close()
        Cleanup()
    End Sub
    ''' <summary>
    ''' Disposes the data store. Through the Finally blocks of the public methods it runs after
    ''' every fill and count, including when the query fails.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Adds the prepared row and accepts it at once, so the row is left Unchanged rather than Added
    ''' and the dataset shows no pending inserts.
    ''' </summary>
    Private Sub AddRoweaTransaction()
        Me.vwReportAuditBySiteAndLocationSet.eaTransaction.AddeaTransactionRow(roweaTransaction)
        Me.roweaTransaction.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Optional extra condition for the fill queries. Setting it stores both the raw text and the
    ''' QueryHelper form that executePrivate uses; GetRecordCount ignores it.
    ''' </summary>
    Public Property Filter() As String Implements ZenlaRix.IvwReportAuditBySiteAndLocationDataAdapter.Filter
        Get
            Return Me.filterCondition
        End Get
        Set(ByVal filterCondition As String)
            Me.filterCondition = filterCondition
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    ''' <summary>
    ''' Default order is TransactionDate descending, so the newest transactions come first.
    ''' </summary>
    Private Sub init_order_Eatransaction()
        Me.Order = New ArrayList
        Me.Order.Add(New OrderAttribute(Attribute.TransactionDate, False))
    End Sub
    ''' <summary>
    ''' Maps an Attribute to its SQL column expression by using the enum value as an index into
    ''' attributeNames.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
        Return attributeNames(attributeValue)
    End Function
    ''' <summary>
    ''' Runs at the start of Fill and FillPage only. It resets every filter, SQL and row buffer
    ''' field to empty, zero or MinValue, and adopts the thread's transaction when none was set
    ''' explicitly.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        AV8strLoca = ""
        AV9strSite = ""
        AV10strAss = ""
        AV11strTra = ""
        AV12dateSt = System.DateTime.MinValue
        AV13dateEn = System.DateTime.MinValue
        scmdbuf = ""
        m_WhereString = ""
        lV8strLoca = ""
        lV9strSite = ""
        lV11strTra = ""
        lV10strAss = ""
        m_RecordCount = 0
        sWhereSep = ""
        m__AssetNoIsNull = False
        m_AssetNo = ""
        m__AssetTypeDescriptionIsNull = False
        m_AssetTypeDescription = ""
        m__UserNameIsNull = False
        m_UserName = ""
        m__TransactionDateIsNull = False
        m_TransactionDate = System.DateTime.MinValue
        m__TransactionCommentsIsNull = False
        m_TransactionComments = ""
        m__AssetIDIsNull = False
        m_AssetID = 0
        m__LocationIDIsNull = False
        m_LocationID = 0
        m__SiteIDIsNull = False
        m_SiteID = 0
        m__AssetTypeIDIsNull = False
        m_AssetTypeID = 0
        m__UserIDIsNull = False
        m_UserID = 0
        m__TransactionTypeIDIsNull = False
        m_TransactionTypeID = 0
        m__TransactionTypeNoIsNull = False
        m_TransactionTypeNo = ""
        m__SiteNameIsNull = False
        m_SiteName = ""
        m__LocationNameIsNull = False
        m_LocationName = ""
        ' A transaction set by the caller takes precedence. Otherwise the thread slot supplies it,
        ' using the same slot name that configures dsDefault, and it is Nothing when the slot is
        ' empty.
        If (Transaction Is Nothing) Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
    ''' <summary>
    ''' One ORDER BY term: the enum attribute, its direction, and the SQL column looked up from
    ''' attributeNames at construction.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            OrderAttributeName = attributeName
            OrderAttributeAscending = ascending
            OrderAttributeString = vwReportAuditBySiteAndLocationDataAdapter.attributeNames(OrderAttributeName)
        End Sub
        ''' <summary>
        ''' Defaults the direction to ascending.
        ''' </summary>
        Public Sub New(ByVal attributeName As Attribute)
            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = vwReportAuditBySiteAndLocationDataAdapter.attributeNames(OrderAttributeName)
        End Sub
    End Class
    ''' <summary>
    ''' Sortable report columns. The values are indexes into attributeNames, so a new member needs a
    ''' matching entry there at the same position.
    ''' </summary>
    Public Enum Attribute
        AssetNo = 0
        AssetTypeDescription = 1
        UserName = 2
        TransactionDate = 3
        TransactionComments = 4
    End Enum
End Class
