Imports System
Imports System.Data
Imports System.Data.Common
Imports Deklarit.Data
Imports System.Collections

Public Class vwLocationAllDataAdapter
    Implements System.Data.IDataAdapter
    Implements IvwLocationAllDataAdapter

#Region " Private members "

    ' whole Data set
    Private vwLocationAllSet As vwLocationAllDataSet
    ' current transaction (if any)
    Private daCurrentTransaction As IDbTransaction

    ' filter condition is specified as string
    Private filterCondition As String
    ' filter condition is converted to filter string
    Private filterString As String

    Private filterStringCond As String

    ' order is specified as string
    Private orderString As String
    Private reverseOrderString As String

    ' order is specified as array
    Private orderArray As ArrayList

    Private fillDataParameters As DbParameter()
    ' row variables used in Fill method
    Private roweaLocation As vwLocationAllDataSet.eaLocationRow

    Private m_RecordCount As Integer
    ' row count variables used in Fill method
    Private m_TopRowCount As Integer

    ' current data store
    Private dsDefault As Deklarit.Data.DataStore
    ' query string
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    ' resource manager
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    ' current connection used in Fill method
    Private connDefault As Deklarit.Data.ReadWriteConnection

    ' IDataParameters values
    Private AV8strLoca As String
    Private lV8strLoca As String

    ' local variables used in Fill method

    Private m__LocationNameIsNull As Boolean

    ' current database data values used in Fill method

    Private m_LocationName As String

    ' command statements
    Private cmeaLocationSelect1 As ReadWriteCommand

    ' command statements
    Private cmeaLocationSelect2 As ReadWriteCommand
    ' readers
    Private eaLocationSelect1 As System.Data.IDataReader

    ' readers
    Private eaLocationSelect2 As System.Data.IDataReader


#End Region

#Region " Constructor "
    Public Sub New()
        MyBase.New()

        ' initialize data store
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Ealocation()
        ' initialize order strings
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

#End Region

#Region " IDataAdapterEx implementation "

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property


    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the ORDER BY text from OrderAttribute items. An empty list gives "". An entry
    ''' whose direction matches AscendingOrder is written plain, any other gets DESC, so passing
    ''' False reverses every entry; for one ascending LocationName, True gives " ORDER BY
    ''' TM1.[LocationName]" and False adds " DESC".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strOrder As String = ""
        Dim strOrderBy As String = ""

        If ListOrder.Count > 0 Then
            strOrderBy = " ORDER BY "
        End If
        Dim OrderValue As OrderAttribute

        For Each OrderValue In ListOrder
            If OrderValue.OrderAttributeAscending = AscendingOrder Then
                strOrder &= strOrderBy & (" " + OrderValue.OrderAttributeString)
            Else
                strOrder &= strOrderBy & (" " + OrderValue.OrderAttributeString) & " DESC"
            End If
            ' Every column after the first is joined with a comma.
            strOrderBy = ", "
        Next
        Return strOrder
    End Function

    ''' <summary>
    ''' The setter ignores the value and the getter always returns Passthrough.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' currently not implemented
            Return Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal value As MissingMappingAction)
            ' currently not implemented

        End Set
    End Property

    ''' <summary>
    ''' The setter ignores the value and the getter always returns Ignore.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            ' currently not implemented
            Return Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal value As MissingSchemaAction)
            ' currently not implemented
        End Set
    End Property

    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' currently not implemented
            Return New DataTableMappingCollection()
        End Get
    End Property

    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim daTables(dataSet.Tables.Count - 1) As DataTable
        ' no schema info is filled
        dataSet.Tables.CopyTo(daTables, 0)
        Return daTables
    End Function

    ''' <summary>
    ''' The adapter is read-only; Update always throws InvalidOperationException.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        ' this functionality is not implemented in this adapter
        Throw New System.InvalidOperationException()
    End Function

    ''' <summary>
    ''' Creates the parameter list once and returns the same array on later calls.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            fillDataParameters = New DbParameter() {DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()}

            fillDataParameters(0).ParameterName = "strLocationName"
            fillDataParameters(0).DbType = DbType.String

        End If

        Return fillDataParameters

    End Function

    Private Sub SetFillParameters(ByVal strLocationName As String)
        ' ensure that data parameters are initialized
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = strLocationName
    End Sub

    ' fill method with a given transaction
    ' reading is done using a forward-only cursor
    Public Overridable Function Fill(ByVal dataSet As vwLocationAllDataSet, ByVal strLocationName As String) As Integer Implements IvwLocationAllDataAdapter.Fill
        ' fill local variables
        Initialize()
        ' assign connection context
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' set current data set
        vwLocationAllSet = dataSet
        ' assign parameters passed in

        SetFillParameters(strLocationName)
        ' assign parameters used in WHERE part of the sql SELECT statement

        AV8strLoca = strLocationName
        ' initialize order strings
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        ' Execute query 
        Try
            ' startRow 0 with maxRows -1 runs the unpaged query.
            executePrivate(0, -1)
        Finally
            ' Cleanup runs even if the query throws, so the data store is disposed after every
            ' fill.
            Cleanup()
        End Try
        ' Always returns 0, not the number of rows read.
        Return 0

    End Function

    ' fill method with a given transaction
    ' reading is done using a forward-only cursor
    Public Overridable Function FillPage(ByVal dataSet As vwLocationAllDataSet, ByVal strLocationName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwLocationAllDataAdapter.FillPage
        ' fill local variables
        Initialize()
        ' assign connection context
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' set current data set
        vwLocationAllSet = dataSet
        ' assign parameters passed in

        SetFillParameters(strLocationName)
        ' assign parameters used in WHERE part of the sql SELECT statement

        AV8strLoca = strLocationName
        ' initialize order strings
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' Execute query 
        Try
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        ' Always returns 0, not the number of rows read.
        Return 0

    End Function

    Public Overridable Function GetRecordCount(ByVal strLocationName As String) As Integer Implements IvwLocationAllDataAdapter.GetRecordCount
        Try
            ' initialize parameters used
            SetFillParameters(strLocationName)
            ' fill record count
            Return GetInternalRecordCount(strLocationName)
        Finally
            Cleanup()
        End Try
    End Function

    ' internal method for retrieving number of records
    Private Function GetInternalRecordCount(ByVal strLocationName As String) As Integer

        ' assign connection context
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' The count uses the same LIKE condition as the fill query but without the Filter
        ' text, so with a Filter set the count can differ from the rows a fill returns.
        Dim strSelectCount As String = " WHERE [LocationName] like '%' + @strLocationName + '%'"

        scmdbuf = "SELECT COUNT(*) FROM [eaLocation]" + strSelectCount + "  "

        cmeaLocationSelect1 = connDefault.GetCommand(scmdbuf, False)

        ' The parameter is added only when the command has none, so a command handed back
        ' again by the connection keeps a single @strLocationName.
        If cmeaLocationSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaLocationSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))

        End If

        ' set command parameters value

        lV8strLoca = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(strLocationName), 50, "%")
        cmeaLocationSelect1.SetParameter(0, lV8strLoca)

        ' Execute query 

        cmeaLocationSelect1.ErrorMask = cmeaLocationSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound

        eaLocationSelect1 = cmeaLocationSelect1.FetchData()

        ' A NULL count is read as 0 so an empty result never throws.
        If eaLocationSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaLocationSelect1.GetInt32(0)
        End If

        eaLocationSelect1.Close()

        Return m_RecordCount
    End Function

    ' fill method with a given transaction
    ' reading is doing using a forward-only cursor
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwLocationAllDataAdapter.Fill
        vwLocationAllSet = TryCast(dataSet, vwLocationAllDataSet)
        If (Not vwLocationAllSet Is Nothing) Then
            Return Fill(vwLocationAllSet)
        Else
            vwLocationAllSet = New vwLocationAllDataSet()
            Fill(vwLocationAllSet)
            dataSet.Merge(vwLocationAllSet)
            Return 0
        End If
    End Function

    ' fill method with a given transaction
    ' reading is doing using a forward-only cursor
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwLocationAllDataAdapter.FillPage
        vwLocationAllSet = TryCast(dataSet, vwLocationAllDataSet)
        If (Not vwLocationAllSet Is Nothing) Then
            Return FillPage(vwLocationAllSet, startRow, maxRows)
        Else
            vwLocationAllSet = New vwLocationAllDataSet()
            FillPage(vwLocationAllSet, startRow, maxRows)
            dataSet.Merge(vwLocationAllSet)
            Return 0
        End If
    End Function

    ' fill method with the SelectCommand's transaction
    ' reading is done using a forward-only cursor
    Public Overridable Function Fill(ByVal dataSet As vwLocationAllDataSet) As Integer Implements IvwLocationAllDataAdapter.Fill

        ' This overload reuses the parameter value stored by an earlier call; if no parameters
        ' were ever created it throws ArgumentException.
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, fillDataParameters(0).Value.ToString())

        Else
            ' should not happen
            Throw New ArgumentException()
        End If
        Return 0
    End Function

    ' fill method with the SelectCommand's transaction
    ' reading is done using a forward-only cursor
    Public Overridable Function FillPage(ByVal dataSet As vwLocationAllDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwLocationAllDataAdapter.FillPage

        ' This overload reuses the parameter value stored by an earlier call; if no parameters
        ' were ever created it throws ArgumentException.
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString(), startRow, maxRows)

        Else
            ' should not happen
            Throw New ArgumentException()
        End If
        Return 0
    End Function

#End Region

#Region " FillMethod "
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' filterString is placed directly before the name condition, so it must be empty or
        ' end with a connector that joins it to that condition.
        m_WhereString = " WHERE " + filterString + "  TM1.[LocationName] like '%' + @strLocationName + '%'"
        Dim lCount As Integer

        ' A negative maxRows selects every match without paging; startRow 0 uses a plain TOP,
        ' and any other start uses the nested NOT IN query.
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' maxRows 0 yields TOP 0 and therefore no rows.
                scmdbuf = "SELECT TOP " + (maxRows.ToString() + "  TM1.[LocationID], TM1.[LocationName] FROM [eaLocation] TM1" + m_WhereString) & orderString & ""
            Else

                ' check if where string is empty
                If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    ' AND joins the NOT IN exclusion onto the WHERE clause built above.
                    sWhereSep = " AND "
                End If
                ' get recordcount
                lCount = GetInternalRecordCount(AV8strLoca)
                ' Rows left for this page. With 25 matches and maxRows 10: startRow 10 gives
                ' 10, startRow 20 gives 5, startRow 30 gives 0.
                m_TopRowCount = IIf(lCount >= (startRow + maxRows), maxRows, IIf(lCount >= startRow, lCount - startRow, 0))

                ' if the rowcount is 0
                ' we know there are no records
                If m_TopRowCount = 0 Then
                    Return
                End If
                ' The innermost TOP startRow picks the rows to skip, the middle TOP maxRows
                ' takes the next ones, and the outer query orders them again. For example,
                ' startRow 20 and maxRows 10 return rows 21 to 30. Without an Order, TOP has
                ' no ORDER BY, so SQL Server may pick any rows and pages need not be stable.
                scmdbuf = "SELECT TM1.[LocationID], TM1.[LocationName] FROM [eaLocation] TM1 WHERE TM1.[LocationID] IN ( SELECT TOP " + maxRows.ToString() + " TM1.[LocationID]  FROM [eaLocation] TM1" + m_WhereString & sWhereSep & "TM1.[LocationID] NOT IN ( SELECT TOP " & startRow.ToString() & " TM1.[LocationID]  FROM [eaLocation] TM1" & m_WhereString & orderString & ")" & orderString & ")" & orderString & ""
            End If
        Else

            scmdbuf = "SELECT TM1.[LocationID], TM1.[LocationName] FROM [eaLocation] TM1" + m_WhereString & orderString & " "

        End If

        ' initialize command object
        cmeaLocationSelect2 = connDefault.GetCommand(scmdbuf, False)

        If cmeaLocationSelect2.IDbCommand.Parameters.Count = 0 Then
            cmeaLocationSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strLocationName", DbType.String, 50))

        End If

        ' set command parameters value

        lV8strLoca = Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(AV8strLoca), 50, "%")
        cmeaLocationSelect2.SetParameter(0, lV8strLoca)

        ' Execute query 

        cmeaLocationSelect2.ErrorMask = cmeaLocationSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound

        eaLocationSelect2 = cmeaLocationSelect2.FetchData()

        Dim nCurrentRows As Integer = 0

        ' Fill passes maxRows -1, which nCurrentRows never reaches, so every row is read;
        ' otherwise reading stops after maxRows rows.
        While cmeaLocationSelect2.HasMoreRows AndAlso nCurrentRows <> maxRows

            m_LocationName = dsDefault.Db.GetString(eaLocationSelect2, 1, m__LocationNameIsNull)

            ' instantiate dataset row
            roweaLocation = vwLocationAllSet.eaLocation.NeweaLocationRow()

            roweaLocation("LocationName") = IIf(m__LocationNameIsNull, Convert.DBNull, m_LocationName)

            ' add dataset row to dataset

            ' after a dataset row is added, all columns are changed to their default value
            ' AcceptChanges method is invoked on the new row to mark it as unchanged
            AddRowEalocation()

            nCurrentRows = nCurrentRows + 1

            ' HasMoreRows is refreshed from Read so the loop ends when the reader is
            ' exhausted.
            cmeaLocationSelect2.HasMoreRows = eaLocationSelect2.Read()

        End While

        eaLocationSelect2.Close()

        Cleanup()

    End Sub

#End Region


#Region " Cleanup "

    ' release locally used resources
    Protected Sub Cleanup()
        ' clean database store
        dsDefault.Dispose()
    End Sub

#End Region


#Region " Local methods "

    Private Sub AddRowEalocation()
        ' add dataset row to dataset

        vwLocationAllSet.eaLocation.AddeaLocationRow(roweaLocation)
        ' Marks the new row as unchanged so the filled set holds no pending inserts.
        roweaLocation.AcceptChanges()
    End Sub


#End Region

    Public Property Filter() As String Implements IvwLocationAllDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal value As String)
            ' set string value
            filterCondition = value
            ' set Filter

            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String


        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The column text is looked up by enum value in attributeNames when the entry is
            ' created.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

#Region " Order part "
    Private Sub Init_order_Ealocation()
        ' initialize order array
        Order = New ArrayList()

    End Sub


#End Region

#Region " Attributes constants "

    Enum Attribute
        LocationName
    End Enum


    ''' <summary>
    ''' Indexed by the Attribute enum value, so entries must stay in the same order as the enum
    ''' members.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {
        "TM1.[LocationName]"
    }

    ' returns attribute name string
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function


#End Region

#Region " Initialization "
    ''' <summary>
    ''' Resets the per-query state so values from an earlier fill do not leak into the next
    ''' query.
    ''' </summary>
    Private Sub Initialize()
        ' initialize resource manager
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        ' initialize resource manager for Tables
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        ' initialize query string

        AV8strLoca = ""

        scmdbuf = ""
        m_WhereString = ""

        lV8strLoca = ""

        m_RecordCount = 0
        sWhereSep = ""
        'initialize row count variables
        m_TopRowCount = 0

        ' initialize attribute variables
        m__LocationNameIsNull = False
        m_LocationName = ""

        'initializes transaction if not set
        If Transaction Is Nothing Then
            ' When no transaction was assigned, the one stored in the thread's named data slot
            ' is used, so the fill joins the ambient transaction.
            Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If

    End Sub

#End Region


End Class
