' Fills the eaTransaction table of a vwReportMaintenaceByAssetDataSet with maintenance
' transactions (TransactionTypeID 1) for assets that are maintained, not disposed and whose
' AssetNo contains a search string. Each transaction is joined to its asset, that asset's
' condition and the transaction's contact. Fill, FillPage and GetRecordCount store the search
' string in a parameter array kept between calls and bind a connection from dsDefault to the
' current transaction. They then hand off to executePrivate or GetInternalRecordCount, which build
' the SQL text from the fixed join, the optional Filter and an ORDER BY derived from Order.
' Per-call values live in instance fields that Initialize resets, so they are shared by every call
' made on one instance.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Collections.Generic
Imports System.Threading
Imports System.Resources
''' <summary>
''' Implements both the generated adapter interface and IDataAdapter; only the typed Fill and
''' FillPage paths run a query, and the untyped IDataAdapter members forward to them or return fixed
''' values.
''' </summary>
Public Class vwReportMaintenaceByAssetDataAdapter
implements IvwReportMaintenaceByAssetDataAdapter, System.Data.IDataAdapter

    ''' <summary>
    ''' Target of the current fill; every Fill and FillPage sets it before executePrivate adds rows
    ''' to its eaTransaction table.
    ''' </summary>
    Private vwReportMaintenaceByAssetSet As vwReportMaintenaceByAssetDataSet
	''' <summary>
	''' Transaction the connection is bound to; when it is Nothing at fill time, Initialize takes
	''' one from the thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Raw condition as given to Filter; filterString is the form derived from it that is spliced
    ''' into the queries right after WHERE.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' Ascending and reversed ORDER BY clauses built from Order; the constructor builds them and
    ''' every fill builds them again.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Holds one parameter for the search string; it is created lazily and kept between calls, so
    ''' the untyped Fill overloads can reuse the last value.
    ''' </summary>
    Private fillDataParameters() As Common.DbParameter	
    Private roweaTransaction As vwReportMaintenaceByAssetDataSet.eaTransactionRow
    ''' <summary>
    ''' Created once in the constructor; Cleanup disposes it at the end of each fill or count.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As Resources.ResourceManager
    Private resourceManagerTables As Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaTransactionSelect1 As Deklarit.Data.ReadWriteCommand
    Private eaTransactionSelect1 As System.Data.IDataReader
    Private cmeaTransactionSelect2 As Deklarit.Data.ReadWriteCommand
    Private eaTransactionSelect2 As System.Data.IDataReader
    Private m_RecordCount As Integer
    Private m_TransactionCost As Integer
    Private m_AssetID As Int64
    Private m_ConditionID As Int64
    Private m_ContactID As Int64
    Private m_TransactionTypeID As Int64
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    Private m_TransactionDate As Date
    ''' <summary>
    ''' Each m__XIsNull flag is set by the matching dsDefault.Db.Get call and decides whether the
    ''' output row gets DBNull instead of the m_ value.
    ''' </summary>
    Private m__AssetNoIsNull As Boolean
    Private m__TransactionDateIsNull As Boolean
    Private m__ContactFirstNameIsNull As Boolean
    Private m__ContactLastNameIsNull As Boolean
    Private m__ConditionDescriptionIsNull As Boolean
    Private m__TransactionCostIsNull As Boolean
    Private m__AssetIDIsNull As Boolean
    Private m__ConditionIDIsNull As Boolean
    Private m__ContactIDIsNull As Boolean
    Private m__TransactionTypeIDIsNull As Boolean
    Private m__AssetIsMaintainedIsNull As Boolean
    Private m_AssetIsMaintained As Boolean
    Private m__AssetIsDisposedIsNull As Boolean
    Private m_AssetIsDisposed As Boolean
    Private AV8strAsse As String
    Private lV8strAsse As String
    Private m_AssetNo As String
    Private m_ContactFirstName As String
    Private m_ContactLastName As String
    Private m_ConditionDescription As String

    ''' <summary>
    ''' Indexed by the Attribute enum, so entries must stay in the same order as its members, e.g.
    ''' Attribute.TransactionDate (2) gives TM1.[TransactionDate]; the aliases only resolve inside
    ''' the join these queries use.
    ''' </summary>
    Private Shared attributeNames() As String = New String() { 
    "TM1.[TransactionTypeID]",
    "T2.[AssetNo]",
    "TM1.[TransactionDate]",
    "T4.[ContactFirstName]",
    "T4.[ContactLastName]",
    "T3.[ConditionDescription]",
    "TM1.[TransactionCost]"
    }

    Public Sub New()
        ' Uses the SQL Server 2005 handler with the SqlClient provider and the configured
        ' connection string, and passes the thread slot name that Initialize also reads
        ' transactions from.
        Me.dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName) 
        Me.Init_order_Eatransaction()
        ' Computed up front so the clauses reflect the default order even before the first fill.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
	
	Property Transaction() As System.Data.IDbTransaction
		Get
			Return Me.daCurrentTransaction
		End Get
		Set
			Me.daCurrentTransaction = Value
		End Set
	End Property

    Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' With Order holding TransactionTypeID ascending, True gives " ORDER BY
    ''' TM1.[TransactionTypeID]" and False gives the same clause with " DESC"; an empty list gives
    ''' an empty string and no ORDER BY at all.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim sOrderStr As String = ""
        Dim sOrderByString As String = ""

        If ListOrder.Count > 0 Then
            sOrderByString = " ORDER BY "
        End If

        Dim item As OrderAttribute
        For Each item In ListOrder
            ' Entries whose direction equals AscendingOrder are written plainly and the others get
            ' DESC, so passing False flips every entry's direction.
            If item.OrderAttributeAscending = AscendingOrder Then
                sOrderStr = sOrderStr & sOrderByString & " " & item.OrderAttributeString
            Else
                sOrderStr = sOrderStr & sOrderByString & " " & item.OrderAttributeString & " DESC"
            End If
            ' After the first entry the prefix becomes a comma, so only the first column carries
            ' ORDER BY.
            sOrderByString = ", "
        Next

        Return sOrderStr
    End Function

    Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            ' Fixed value; the setter discards whatever is assigned.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set
        End Set
    End Property

    Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            ' Fixed value; the setter discards whatever is assigned.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set
        End Set
    End Property

    ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on every call, so mappings added to it are not
            ' kept.
            Return New Common.DataTableMappingCollection()
        End Get
    End Property

    ' It would be more proper to throw new NotSupportedException()
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        ' Returns the tables already in the dataset and leaves their schema unchanged.
        Dim dta(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(dta, 0)
        Return dta
    End Function

    ' IDataAdapter.Update should never be called
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' Returns the stored array itself, so a Value set on its single parameter is what the untyped
    ''' Fill and FillPage overloads later read.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If Me.fillDataParameters Is Nothing Then
            Dim param1 As System.Data.Common.DbParameter = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
            param1.ParameterName = "strAssetNo"
            param1.DbType = System.Data.DbType.String
		
            Me.fillDataParameters = New System.Data.Common.DbParameter() {param1}
        End If

        Return fillDataParameters
    End Function
	
    ''' <summary>
    ''' Creates the parameter on first use, then records the search string so later parameterless
    ''' fills repeat it.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strAssetNo As String)
        If Me.fillDataParameters Is Nothing Then
            Me.GetFillParameters()
        End If
        Me.fillDataParameters(0).Value = strAssetNo
    End Sub

    ''' <summary>
    ''' Returns 0 rather than the number of rows added; callers wanting a count must use
    ''' GetRecordCount.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As vwReportMaintenaceByAssetDataSet, ByVal strAssetNo As String) As Integer Implements IvwReportMaintenaceByAssetDataAdapter.Fill

        Initialize()
        ' The connection must be bound after Initialize, because Initialize may have just filled
        ' Transaction from the thread slot.
        Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction) 
        vwReportMaintenaceByAssetSet = dataSet
		SetFillParameters(strAssetNo)
        Me.AV8strAsse = strAssetNo
        ' Rebuilt on every call because Order can be replaced or edited after construction.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
			Me.executePrivate(0, -1)
			
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same flow as Fill but passes the window through; startRow is zero-based and maxRows caps the
    ''' rows added.
    ''' </summary>
    Public Overloads Overridable Function FillPage(ByVal dataSet As vwReportMaintenaceByAssetDataSet, ByVal strAssetNo As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportMaintenaceByAssetDataAdapter.FillPage

        Initialize()
        Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction) 
        vwReportMaintenaceByAssetSet = dataSet
		SetFillParameters(strAssetNo)
        Me.AV8strAsse = strAssetNo
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
			Me.executePrivate(startRow, maxRows)
			
        Finally
            Cleanup()
        End Try
        Return 0
    End Function


    ''' <summary>
    ''' Does not call Initialize, so it uses whatever Transaction is already set and does not look
    ''' in the thread slot.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strAssetNo As String) As Integer Implements IvwReportMaintenaceByAssetDataAdapter.GetRecordCount
        Try
            SetFillParameters(strAssetNo)
            Return GetInternalRecordCount(strAssetNo)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount(ByVal strAssetNo As String) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction) 
        ' Same conditions as executePrivate so the count matches a full Fill; when Filter was
        ' never set, filterString is Nothing and concatenates as empty.
        Dim whereString As String = " WHERE " & Me.filterString & " " & " " & "(TM1.[TransactionTypeID] = 1) AND (T2.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[AssetIsDisposed] = 0) AND (T2.[AssetIsMaintained] = 1)" 
        Me.scmdbuf = "SELECT COUNT(*) FROM ((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaCondition] T3 ON T3.[ConditionID] = T2.[ConditionID]) INNER JOIN [xContacts] T4 ON T4.[ContactID] = TM1.[ContactID])" & whereString & "  "
        Me.cmeaTransactionSelect1 = connDefault.GetCommand(Me.scmdbuf, False) 
        ' The parameter is added only when the returned command has none, so a command that
        ' already carries it is not given a second one.
        If cmeaTransactionSelect1.IDbCommand.Parameters.Count = 0 Then 
            cmeaTransactionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
        End If
        ' Trailing spaces are removed, then the value is padded with '%' to 50 characters: "A12"
        ' becomes "A12" plus 47 '%', which with the surrounding wildcards matches any AssetNo
        ' containing A12, while an empty string matches every asset.
        Me.lV8strAsse = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strAssetNo), 50, "%")
        cmeaTransactionSelect1.SetParameter(0, Me.lV8strAsse)
        cmeaTransactionSelect1.ErrorMask = cmeaTransactionSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        eaTransactionSelect1 = cmeaTransactionSelect1.FetchData() 
        ' A DBNull count is reported as 0.
        If eaTransactionSelect1.IsDBNull(0) Then
            Me.m_RecordCount = 0
        Else
            Me.m_RecordCount = eaTransactionSelect1.GetInt32(0)  
        End If
        eaTransactionSelect1.Close()
        Return Me.m_RecordCount

    End Function

    ''' <summary>
    ''' A typed dataset goes straight to the typed overload; any other dataset gets a fresh typed
    ''' set that is filled and then merged into it.
    ''' </summary>
    Overloads Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IvwReportMaintenaceByAssetDataAdapter.Fill
        vwReportMaintenaceByAssetSet = TryCast(dataSet, vwReportMaintenaceByAssetDataSet)
        If vwReportMaintenaceByAssetSet IsNot Nothing Then
            Return Fill(vwReportMaintenaceByAssetSet)
        Else
            vwReportMaintenaceByAssetSet = New vwReportMaintenaceByAssetDataSet()

            Fill(vwReportMaintenaceByAssetSet)
            dataSet.Merge(vwReportMaintenaceByAssetSet)
            Return 0
        End If
    End Function

    Overloads Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportMaintenaceByAssetDataAdapter.FillPage
        vwReportMaintenaceByAssetSet = TryCast(dataSet, vwReportMaintenaceByAssetDataSet)
        If vwReportMaintenaceByAssetSet IsNot Nothing Then
            Return FillPage(vwReportMaintenaceByAssetSet, startRow, maxRows)
        Else
            vwReportMaintenaceByAssetSet = New vwReportMaintenaceByAssetDataSet()
			
            FillPage(vwReportMaintenaceByAssetSet, startRow, maxRows)
            dataSet.Merge(vwReportMaintenaceByAssetSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Repeats the search string from the last call that set it; ArgumentException is thrown when
    ''' no call has created the parameter yet.
    ''' </summary>
    Overloads Overridable Function Fill(ByVal dataSet As vwReportMaintenaceByAssetDataSet) As Integer Implements IvwReportMaintenaceByAssetDataAdapter.Fill
        If (Not fillDataParameters Is Nothing) Then
            Fill(dataSet, fillDataParameters(0).Value.ToString)
        Else
            Throw New ArgumentException()
		End If
        Return 0
    End Function	
    
    Overloads Overridable Function FillPage(ByVal dataSet As vwReportMaintenaceByAssetDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportMaintenaceByAssetDataAdapter.FillPage

        If (Not fillDataParameters Is Nothing) Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString, startRow, maxRows)
        Else
            Throw New ArgumentException()
		End If
        Return 0
    End Function	
    
    ''' <summary>
    ''' Builds one of three query shapes: all rows when maxRows is negative, TOP maxRows when
    ''' startRow is 0, otherwise a ROW_NUMBER window over orderString.
    ''' </summary>
    Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        Me.m_WhereString = " WHERE " & Me.filterString & " " & " " & "(TM1.[TransactionTypeID] = 1) AND (T2.[AssetNo] like '%' + @strAssetNo + '%') AND (T2.[AssetIsDisposed] = 0) AND (T2.[AssetIsMaintained] = 1)" 
        ' The callers pass -1 for an unpaged Fill, which takes the last branch.
        If (maxRows >= 0) Then
            If startRow = 0 Then
                ' For the first page a plain TOP is enough, e.g. startRow 0 and maxRows 10 gives
                ' SELECT TOP 10 in the Order sort.
                Me.scmdbuf = "SELECT TOP " & maxRows.ToString & " " & " " & "TM1.[TransactionID], " & "T2.[AssetNo], " & "TM1.[TransactionDate], " & "T4.[ContactFirstName], " & "T4.[ContactLastName], " & "T3.[ConditionDescription], " & "TM1.[TransactionCost], " & "TM1.[AssetID], " & "T2.[ConditionID], " & "TM1.[ContactID], " & "TM1.[TransactionTypeID], " & "T2.[AssetIsMaintained], " & "T2.[AssetIsDisposed] " & " FROM ((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaCondition] T3 ON T3.[ConditionID] = T2.[ConditionID]) INNER JOIN [xContacts] T4 ON T4.[ContactID] = TM1.[ContactID])" & Me.m_WhereString & Me.orderString
            Else
                If String.Compare(Me.m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' Rows are numbered from 1 in orderString sequence, so startRow 20 and maxRows 10
                ' selects DK_PAGENUM BETWEEN 21 AND 30.
                Me.scmdbuf = " SELECT * FROM ( SELECT " & " " & "TM1.[TransactionID], " & "T2.[AssetNo], " & "TM1.[TransactionDate], " & "T4.[ContactFirstName], " & "T4.[ContactLastName], " & "T3.[ConditionDescription], " & "TM1.[TransactionCost], " & "TM1.[AssetID], " & "T2.[ConditionID], " & "TM1.[ContactID], " & "TM1.[TransactionTypeID], " & "T2.[AssetIsMaintained], " & "T2.[AssetIsDisposed], " & "ROW_NUMBER() OVER " & " ( " & Me.orderString & " ) AS DK_PAGENUM  " & " FROM ((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaCondition] T3 ON T3.[ConditionID] = T2.[ConditionID]) INNER JOIN [xContacts] T4 ON T4.[ContactID] = TM1.[ContactID]) " & Me.m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            Me.scmdbuf = "SELECT " & "TM1.[TransactionID], " & "T2.[AssetNo], " & "TM1.[TransactionDate], " & "T4.[ContactFirstName], " & "T4.[ContactLastName], " & "T3.[ConditionDescription], " & "TM1.[TransactionCost], " & "TM1.[AssetID], " & "T2.[ConditionID], " & "TM1.[ContactID], " & "TM1.[TransactionTypeID], " & "T2.[AssetIsMaintained], " & "T2.[AssetIsDisposed]" & " FROM ((([eaTransaction] TM1 INNER JOIN [eaAsset] T2 ON T2.[AssetID] = TM1.[AssetID]) INNER JOIN [eaCondition] T3 ON T3.[ConditionID] = T2.[ConditionID]) INNER JOIN [xContacts] T4 ON T4.[ContactID] = TM1.[ContactID])" & Me.m_WhereString & Me.orderString & " "
        End If
        Me.cmeaTransactionSelect2 = connDefault.GetCommand(Me.scmdbuf, False) 
        If cmeaTransactionSelect2.IDbCommand.Parameters.Count = 0 Then 
            cmeaTransactionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
        End If
        ' Padded the same way as in GetInternalRecordCount, so paging and counting see the same
        ' set of rows.
        Me.lV8strAsse = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(Me.AV8strAsse), 50, "%")
        cmeaTransactionSelect2.SetParameter(0, Me.lV8strAsse)
        cmeaTransactionSelect2.ErrorMask = cmeaTransactionSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        eaTransactionSelect2 = cmeaTransactionSelect2.FetchData() 
        ' recordCount starts at 0 and never reaches -1, so an unpaged fill reads until the reader
        ' runs out; maxRows 0 stops before the first row.
        Dim recordCount As Integer = 0
        ' Columns are read before the first Read call, so the loop relies on FetchData leaving the
        ' reader on the first row and setting HasMoreRows.
        While cmeaTransactionSelect2.HasMoreRows AndAlso recordCount <> maxRows
            ' Only AssetNo through TransactionCost (columns 1 to 6) reach the output row; the ID
            ' and flag columns are kept in fields only, and column 0 is never read.
            Me.m_AssetNo = dsDefault.Db.GetString(Me.eaTransactionSelect2, 1, Me.m__AssetNoIsNull) 
            Me.m_TransactionDate = dsDefault.Db.GetDateTime(Me.eaTransactionSelect2, 2, Me.m__TransactionDateIsNull) 
            Me.m_ContactFirstName = dsDefault.Db.GetString(Me.eaTransactionSelect2, 3, Me.m__ContactFirstNameIsNull) 
            Me.m_ContactLastName = dsDefault.Db.GetString(Me.eaTransactionSelect2, 4, Me.m__ContactLastNameIsNull) 
            Me.m_ConditionDescription = dsDefault.Db.GetString(Me.eaTransactionSelect2, 5, Me.m__ConditionDescriptionIsNull) 
            Me.m_TransactionCost = dsDefault.Db.GetInt32(Me.eaTransactionSelect2, 6, Me.m__TransactionCostIsNull) 
            Me.m_AssetID = dsDefault.Db.GetInt64(Me.eaTransactionSelect2, 7, Me.m__AssetIDIsNull) 
            Me.m_ConditionID = dsDefault.Db.GetInt64(Me.eaTransactionSelect2, 8, Me.m__ConditionIDIsNull) 
            Me.m_ContactID = dsDefault.Db.GetInt64(Me.eaTransactionSelect2, 9, Me.m__ContactIDIsNull) 
            Me.m_TransactionTypeID = dsDefault.Db.GetInt64(Me.eaTransactionSelect2, 10, Me.m__TransactionTypeIDIsNull) 
            Me.m_AssetIsMaintained = dsDefault.Db.GetBoolean(Me.eaTransactionSelect2, 11, Me.m__AssetIsMaintainedIsNull) 
            Me.m_AssetIsDisposed = dsDefault.Db.GetBoolean(Me.eaTransactionSelect2, 12, Me.m__AssetIsDisposedIsNull) 
            Me.m_AssetNo = dsDefault.Db.GetString(Me.eaTransactionSelect2, 1, Me.m__AssetNoIsNull) 
            Me.m_ConditionID = dsDefault.Db.GetInt64(Me.eaTransactionSelect2, 8, Me.m__ConditionIDIsNull) 
            Me.m_AssetIsMaintained = dsDefault.Db.GetBoolean(Me.eaTransactionSelect2, 11, Me.m__AssetIsMaintainedIsNull) 
            Me.m_AssetIsDisposed = dsDefault.Db.GetBoolean(Me.eaTransactionSelect2, 12, Me.m__AssetIsDisposedIsNull) 
            Me.m_ConditionDescription = dsDefault.Db.GetString(Me.eaTransactionSelect2, 5, Me.m__ConditionDescriptionIsNull) 
            Me.m_ContactFirstName = dsDefault.Db.GetString(Me.eaTransactionSelect2, 3, Me.m__ContactFirstNameIsNull) 
            Me.m_ContactLastName = dsDefault.Db.GetString(Me.eaTransactionSelect2, 4, Me.m__ContactLastNameIsNull) 
            ' The row is created from the target table so it gets that table's columns before the
            ' values are set.
            Me.roweaTransaction = vwReportMaintenaceByAssetSet.eaTransaction.NeweaTransactionRow()
            ' A column reported as null is stored as DBNull rather than the default value left in
            ' the field.
            roweaTransaction("AssetNo") = IIf(m__AssetNoIsNull, System.Convert.DBNull, Me.m_AssetNo)
            roweaTransaction("TransactionDate") = IIf(m__TransactionDateIsNull, System.Convert.DBNull, Me.m_TransactionDate)
            roweaTransaction("ContactFirstName") = IIf(m__ContactFirstNameIsNull, System.Convert.DBNull, Me.m_ContactFirstName)
            roweaTransaction("ContactLastName") = IIf(m__ContactLastNameIsNull, System.Convert.DBNull, Me.m_ContactLastName)
            roweaTransaction("ConditionDescription") = IIf(m__ConditionDescriptionIsNull, System.Convert.DBNull, Me.m_ConditionDescription)
            roweaTransaction("TransactionCost") = IIf(m__TransactionCostIsNull, System.Convert.DBNull, Me.m_TransactionCost)
            ' Adds the row and accepts it, so fetched rows are marked Unchanged rather than as
            ' pending inserts.
            AddRowEatransaction()
            recordCount = recordCount + 1 
            ' The reader's result is written back to the command's flag, which drives the loop
            ' condition.
            cmeaTransactionSelect2.HasMoreRows = eaTransactionSelect2.Read() 
        End While
		eaTransactionSelect2.Close()
		' Cleanup runs here and again in the caller's Finally block.
		Cleanup()
		
    End Sub
    Protected Sub Cleanup()
        ' Disposes the DataStore created in the constructor.
        dsDefault.Dispose()
    End Sub
    Private Sub AddRowEatransaction()
        vwReportMaintenaceByAssetSet.eaTransaction.AddeaTransactionRow(Me.roweaTransaction) 
        roweaTransaction.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The setter keeps the raw text and derives filterString at once, so a new filter applies to
    ''' the next fill or count.
    ''' </summary>
    Property Filter As String Implements IvwReportMaintenaceByAssetDataAdapter.Filter
        Get
            Return Me.filterCondition
        End Get
        Set(ByVal value As String)
            Me.filterCondition = value
            Me.filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property 

    ' Adds default Order object
    Private Sub Init_order_Eatransaction()
        ' Default sort is TransactionTypeID ascending; replacing Order changes the clauses built
        ' on the next fill.
        Order = New ArrayList()
        Order.Add(New OrderAttribute(Attribute.TransactionTypeID, True))
    End Sub

    ''' <summary>
    ''' Maps an Attribute value to its column by position in attributeNames.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attributeId As Attribute) As String
        Return attributeNames(attributeId)
    End Function

    Public Enum Attribute
        TransactionTypeID
        AssetNo
        TransactionDate
        ContactFirstName
        ContactLastName
        ConditionDescription
        TransactionCost
    End Enum

    ''' <summary>
    ''' One sort entry: the attribute, its direction, and the column text that GetOrderString
    ''' writes.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = ascending
            ' The column text is resolved when the entry is built, so later edits to
            ' OrderAttributeName do not change it.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal attributeName As Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
    ''' <summary>
    ''' Resets the per-call fields so values from a previous fill do not leak into the next one.
    ''' </summary>
    Private Sub Initialize()
        Me.resourceManager = deklarit.utils.ResourceManager.Instance 
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        Me.AV8strAsse = ""
        Me.scmdbuf = ""
        Me.m_WhereString = ""
        Me.lV8strAsse = ""
        Me.m_RecordCount = Nothing
        Me.sWhereSep = ""
        Me.m__AssetNoIsNull = False
        Me.m_AssetNo = ""
        Me.m__TransactionDateIsNull = False
        Me.m_TransactionDate = Nothing
        Me.m__ContactFirstNameIsNull = False
        Me.m_ContactFirstName = ""
        Me.m__ContactLastNameIsNull = False
        Me.m_ContactLastName = ""
        Me.m__ConditionDescriptionIsNull = False
        Me.m_ConditionDescription = ""
        Me.m__TransactionCostIsNull = False
        Me.m_TransactionCost = Nothing
        Me.m__AssetIDIsNull = False
        Me.m_AssetID = Nothing
        Me.m__ConditionIDIsNull = False
        Me.m_ConditionID = Nothing
        Me.m__ContactIDIsNull = False
        Me.m_ContactID = Nothing
        Me.m__TransactionTypeIDIsNull = False
        Me.m_TransactionTypeID = Nothing
        Me.m__AssetIsMaintainedIsNull = False
        Me.m_AssetIsMaintained = Nothing
        Me.m__AssetIsDisposedIsNull = False
        Me.m_AssetIsDisposed = Nothing
        ' An explicitly set Transaction wins; otherwise the one stored in the thread's named slot
        ' is used, and it may also be Nothing.
        if Transaction Is Nothing then
            Transaction = System.Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)) 
        End if
    End Sub
End Class
