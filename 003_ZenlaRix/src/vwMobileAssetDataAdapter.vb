' Reads rows of the eaMobileNewAsset table whose NewAssetNo contains a search string into a typed
' vwMobileAssetDataSet, through both IDataAdapter and IvwMobileAssetDataAdapter. Every Fill and
' FillPage overload ends in the typed Fill(dataSet, strAssetNo) or FillPage(dataSet, strAssetNo,
' startRow, maxRows). Those reset state with Initialize, open a connection on dsDefault, rebuild
' the ORDER BY text from Order and hand over to executePrivate. executePrivate builds the SELECT,
' pages it with nested TOP subqueries when asked, and copies each row into the data set. The
' search value is kept in fillDataParameters, so the typed overloads without a search value reuse
' the last one.
Option Strict On
Option Explicit On 

Imports System.Collections
Imports System.Resources
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data
Imports System.Data.Common

''' <summary>
''' System.Data.IDataAdapter-like class for the Selection view.
''' </summary>
Public Class vwMobileAssetDataAdapter
    Implements IDataAdapter, IvwMobileAssetDataAdapter

#Region "Attributes"

    ''' <summary>
    ''' Member order must match attributeNames, because OrderAttribute and GetAttributeName index
    ''' that array with the enum's integer value.
    ''' </summary>
    Public Enum Attribute
        MobileNewAssetID
        NewAssetNo
        NewAssetTypeCode
        NewAssetSiteBarcode
        NewAssetLocationCode
        NewAssetDescription
        NewAssetSerialNo
        NewAssetDepartmentCode
    End Enum

    ''' <summary>
    ''' One sort key for GetOrderString: the column, its direction, and the column's SQL text,
    ''' looked up once at construction.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal attributeAscending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = attributeAscending
            OrderAttributeString = attributeNames(CInt(OrderAttributeName))
        End Sub

        ''' <summary>
        ''' Shorthand for an ascending sort key.
        ''' </summary>
        Public Sub New(ByVal attributeName As Attribute)
            Me.OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(CInt(OrderAttributeName))
        End Sub
    End Class

    '
    '     Return a string for inclusion after ORDER BY, from a ArrayList
    '     @parm ListOrder - ArrayList containing objects of class OrderAttribute
    '     @parm AscendingOrder - a Boolean; False reverses the order of each attribute
    '
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strOrderString, sprefComma As String
        Dim thisOrder As OrderAttribute
        Dim oEnum As IEnumerator

        strOrderString = ""
        sprefComma = ""

        ' Only the first key gets the ORDER BY prefix and later keys get a comma, so an empty list
        ' returns an empty string and the query gets no ORDER BY clause.
        If ListOrder.Count > 0 Then
            sprefComma = " ORDER BY "
        End If

        oEnum = ListOrder.GetEnumerator()

        While oEnum.MoveNext()
            thisOrder = CType(oEnum.Current, OrderAttribute)
            ' A key whose direction equals AscendingOrder stays ascending and any other gets DESC.
            ' For example, {NewAssetNo ascending, MobileNewAssetID descending} gives " ORDER BY
            ' TM1.[NewAssetNo],  TM1.[MobileNewAssetID] DESC" for True, and moves the DESC onto
            ' NewAssetNo for False.
            If thisOrder.OrderAttributeAscending = AscendingOrder Then
                strOrderString = strOrderString + sprefComma + " " + (thisOrder.OrderAttributeString)
            Else
                strOrderString = strOrderString + sprefComma + " " + thisOrder.OrderAttributeString + " DESC"
            End If

            sprefComma = ", "
        End While

        Return strOrderString
    End Function

    Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
        Return attributeNames(CInt(attributeValue))
    End Function

    ''' <summary>
    ''' Resets the query text and the per-row buffers at the start of each fill, so values from an
    ''' earlier call do not carry into the next one.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        AV8strAsse = ""
        scmdbuf = ""
        m_WhereString = ""
        lV8strAsse = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__MobileNewAssetIDIsNull = False
        m_MobileNewAssetID = 0
        m__NewAssetNoIsNull = False
        m_NewAssetNo = ""
        m__NewAssetTypeCodeIsNull = False
        m_NewAssetTypeCode = ""
        m__NewAssetSiteBarcodeIsNull = False
        m_NewAssetSiteBarcode = ""
        m__NewAssetLocationCodeIsNull = False
        m_NewAssetLocationCode = ""
        m__NewAssetDescriptionIsNull = False
        m_NewAssetDescription = ""
        m__NewAssetSerialNoIsNull = False
        m_NewAssetSerialNo = ""
        m__NewAssetDepartmentCodeIsNull = False
        m_NewAssetDepartmentCode = ""

        ' Use the thread's transaction if DeklaritTransaction module is used
        If Me.Transaction Is Nothing Then
            ' A transaction set through the Transaction property takes precedence; the thread slot
            ' is read only when none was set.
            Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

#End Region 'Attributes

    'The current usage of transaction is that: it is intended to be called just before Fill/FillPage and after the transaction has begun.
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' GetReadWriteConnection reads this in Fill, FillPage and GetInternalRecordCount, so it must
    ''' be set before those calls to take part in a transaction.
    ''' </summary>
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

#Region "AvpQueryFragment null objects"

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Holds OrderAttribute items. Fill and FillPage turn it into SQL again on each call, so keys
    ''' changed between fills apply to the next one.
    ''' </summary>
    Public Property [Order]() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

#End Region 'AvpQueryFragment null objects

    ' Currently: Fill gets all the records, FillPage gets only a subset.
    Private vwMobileAssetSet As vwMobileAssetDataSet

    Public Sub New()
        MyBase.New()

        ' Builds the SQL Server data store from the configured connection string. Order starts
        ' empty, so both order strings start as empty text.
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Eamobilenewasset()
        orderString = vwMobileAssetDataAdapter.GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    Private fillDataParameters() As DbParameter

    ''' <summary>
    ''' Creates the single strAssetNo parameter on first use and caches it. The same array holds the
    ''' search value stored by SetFillParameters, which the typed Fill and FillPage without a search
    ''' argument read back.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dbClientFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

            Dim param0 As DbParameter = dbClientFactory.CreateParameter
            param0.ParameterName = "strAssetNo"
            param0.DbType = DbType.String
            fillDataParameters = New DbParameter() {param0}

        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Stores the search value in the cached parameter, creating the array first if it does not
    ''' exist yet.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strAssetNo As String)
        If fillDataParameters Is Nothing Then
            Me.GetFillParameters()
        End If
        fillDataParameters(0).Value = strAssetNo
    End Sub

    ''' <summary>
    ''' Full fill: a maxRows of -1 makes executePrivate read every matching row. The result is
    ''' always 0, not the number of rows read.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwMobileAssetDataSet, ByVal strAssetNo As String) As Integer Implements IvwMobileAssetDataAdapter.Fill

        Initialize()

        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.vwMobileAssetSet = dataSet

        SetFillParameters(strAssetNo)
        AV8strAsse = strAssetNo

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try

            executePrivate(0, -1)

        Finally
            ' Runs even when the query throws, so the data store is disposed on every exit path.
            Me.Cleanup()
        End Try

        Return 0
    End Function 'Fill

    ''' <summary>
    ''' Skips startRow matching rows and adds at most maxRows to the set; returns 0.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwMobileAssetDataSet, ByVal strAssetNo As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMobileAssetDataAdapter.FillPage
        Initialize()

        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        vwMobileAssetSet = dataSet

        SetFillParameters(strAssetNo)
        AV8strAsse = strAssetNo

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try

            executePrivate(startRow, maxRows)

        Finally
            Me.Cleanup()
        End Try


        Return 0
    End Function 'FillPage

    ''' <summary>
    ''' Counts matching rows without filling a data set; the store is disposed afterwards whether or
    ''' not the count succeeds.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strAssetNo As String) As Integer Implements IvwMobileAssetDataAdapter.GetRecordCount
        Dim recordCount As Integer
        Try
            SetFillParameters(strAssetNo)
            recordCount = GetInternalRecordCount(strAssetNo)
        Finally
            Cleanup()
        End Try
        Return recordCount
    End Function 'getRecordCount

    ''' <summary>
    ''' Runs SELECT COUNT(*) with the same LIKE condition on NewAssetNo as the row query, but
    ''' without the Filter text.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal strAssetNo As String) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Dim whereString As String = " WHERE [NewAssetNo] like '%' + @strAssetNo + '%'"

        scmdbuf = "SELECT COUNT(*) FROM [eaMobileNewAsset]" + whereString + "  "
        cmeaMobileNewAssetSelect1 = connDefault.GetCommand(scmdbuf, False)
        If cmeaMobileNewAssetSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileNewAssetSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
        End If
        ' Right-trims the value, then pads it to 50 characters, the declared parameter size, with
        ' '%'. For example, "A12 " becomes "A12" followed by 47 '%' characters, which LIKE reads
        ' as wildcards, so the test stays "NewAssetNo contains A12".
        lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
        cmeaMobileNewAssetSelect1.SetParameter(0, lV8strAsse)
        cmeaMobileNewAssetSelect1.ErrorMask = cmeaMobileNewAssetSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        eaMobileNewAssetSelect1 = cmeaMobileNewAssetSelect1.FetchData()

        ' A NULL count is treated as zero rows.
        If eaMobileNewAssetSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaMobileNewAssetSelect1.GetInt32(0)
        End If

        eaMobileNewAssetSelect1.Close()

        Return m_RecordCount
    End Function 'GetInternalRecordCount

    ' File->Open->Fill(DataSet)		' Where we already have a current dataset with other stuff in it
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer
        ' A typed set is filled directly. Any other DataSet gets a new typed set, which is filled
        ' and then merged in, so the caller's own tables stay in place.
        vwMobileAssetSet = TryCast(dataSet, vwMobileAssetDataSet)
        If Not vwMobileAssetSet Is Nothing Then
            ' This goes to the typed overload without a search argument, which needs a search
            ' value stored by an earlier call.
            Return Fill(vwMobileAssetSet)
        End If
        vwMobileAssetSet = New vwMobileAssetDataSet()
        Fill(vwMobileAssetSet)
        dataSet.Merge(vwMobileAssetSet)
        Return 0
    End Function 'Fill

    ''' <summary>
    ''' Explicit interface members route to the public Fill(DataSet).
    ''' </summary>
    Private Function IDataAdapterFill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill
        Return Fill(dataSet)
    End Function 'IDataAdapter.Fill

    Private Function IvwMobileAssetDataAdapterFill(ByVal dataSet As DataSet) As Integer Implements IvwMobileAssetDataAdapter.Fill
        Return Fill(dataSet)
    End Function

    ''' <summary>
    ''' Same routing as Fill(DataSet), but for one page of rows.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMobileAssetDataAdapter.FillPage
        vwMobileAssetSet = TryCast(dataSet, vwMobileAssetDataSet)
        If Not vwMobileAssetSet Is Nothing Then
            Return Me.FillPage(vwMobileAssetSet, startRow, maxRows)
        End If
        vwMobileAssetSet = New vwMobileAssetDataSet()
        Me.FillPage(vwMobileAssetSet, startRow, maxRows)
        dataSet.Merge(vwMobileAssetSet)
        Return 0
    End Function 'FillPage

    ''' <summary>
    ''' Reuses the search value left in fillDataParameters by an earlier typed Fill, FillPage or
    ''' GetRecordCount. If no parameter array exists yet, it throws ArgumentException.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwMobileAssetDataSet) As Integer Implements IvwMobileAssetDataAdapter.Fill
        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, fillDataParameters(0).Value.ToString)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function 'Fill

    Public Overridable Function FillPage(ByVal dataSet As vwMobileAssetDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwMobileAssetDataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString, startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function 'FillPage

    Private scmdbuf As String
    Private m_WhereString As String
    Private eaMobileNewAssetSelect1 As IDataReader
    Private eaMobileNewAssetSelect2 As IDataReader
    Private lV8strAsse As String
    ''' <summary>
    ''' Raw search value of the current fill. executePrivate pads it again and passes it to
    ''' GetInternalRecordCount when paging.
    ''' </summary>
    Private AV8strAsse As String
    Private m_RecordCount As Integer
    Private sWhereSep As String

    Private m_TopRowCount As Integer
    ''' <summary>
    ''' Each m_ value has a paired IsNull flag, filled while its column is read, which decides
    ''' whether the row receives DBNull.
    ''' </summary>
    Private m__MobileNewAssetIDIsNull As Boolean
    Private m_MobileNewAssetID As Long
    Private m__NewAssetNoIsNull As Boolean
    Private m_NewAssetNo As String
    Private m__NewAssetTypeCodeIsNull As Boolean
    Private m_NewAssetTypeCode As String
    Private m__NewAssetSiteBarcodeIsNull As Boolean
    Private m_NewAssetSiteBarcode As String
    Private m__NewAssetLocationCodeIsNull As Boolean
    Private m_NewAssetLocationCode As String
    Private m__NewAssetDescriptionIsNull As Boolean
    Private m_NewAssetDescription As String
    Private m__NewAssetSerialNoIsNull As Boolean
    Private m_NewAssetSerialNo As String
    Private m__NewAssetDepartmentCodeIsNull As Boolean
    Private m_NewAssetDepartmentCode As String


    ''' <summary>
    ''' Builds and runs the row query for the current fill. When Filter is set, filterString is
    ''' placed directly before the NewAssetNo condition.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE " + filterString + "  TM1.[NewAssetNo] like '%' + @strAssetNo + '%'"

        ' The query takes one of three shapes. A negative maxRows reads every match; startRow 0
        ' uses a plain SELECT TOP maxRows; any other start uses nested TOP subqueries to skip
        ' rows.
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = ("SELECT TOP " + (maxRows.ToString() + ("  TM1.[MobileNewAssetID], TM1.[NewAssetNo], TM1.[NewAssetTypeCode], TM1.[NewAssetSiteBarcode], TM1.[NewAssetLocationCode], TM1.[NewAssetDescription], TM1.[NewAssetSerialNo], TM1.[NewAssetDepartmentCode] FROM [eaMobileNewAsset] TM1" + (m_WhereString + orderString))))
            Else
                ' m_WhereString always begins with " WHERE " here, so the separator comes out as "
                ' AND ".
                If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' Counts the matches so an empty page can return before the paged query runs.
                Dim sTotalRowCount As Integer = GetInternalRecordCount(AV8strAsse)
                ' Works out how many rows the page can hold. With 25 matches, startRow 20 and
                ' maxRows 10 this is 5; with startRow 30 it is 0 and the method returns. Only the
                ' zero test uses the value; the query below still asks for TOP maxRows.
                m_TopRowCount = CInt(IIf((sTotalRowCount >= startRow + maxRows), maxRows, IIf((sTotalRowCount >= startRow), (sTotalRowCount - startRow), 0)))
                If m_TopRowCount = 0 Then
                    Return
                End If
                ' The inner query takes the ids of the first startRow matches. The middle query
                ' takes the first maxRows matching ids not among them, and the outer query selects
                ' those rows, each step in orderString order. For example, startRow 20 and maxRows
                ' 10 gives matches 21 to 30.
                scmdbuf = ("SELECT TM1.[MobileNewAssetID], TM1.[NewAssetNo], TM1.[NewAssetTypeCode], TM1.[NewAssetSiteBarcode], TM1.[NewAssetLocationCode], TM1.[NewAssetDescription], TM1.[NewAssetSerialNo], TM1.[NewAssetDepartmentCode] FROM [eaMobileNewAsset] TM1 WHERE TM1.[MobileNewAssetID] IN ( SELECT TOP " + (maxRows.ToString() + (" TM1.[MobileNewAssetID]  FROM [eaMobileNewAsset] TM1" + (m_WhereString + (sWhereSep + ("TM1.[MobileNewAssetID] NOT IN ( SELECT TOP " + (startRow.ToString() + (" TM1.[MobileNewAssetID]  FROM [eaMobileNewAsset] TM1" + (m_WhereString + (orderString + (")" + (orderString + (")" + orderString)))))))))))))
            End If
        Else
            scmdbuf = ("SELECT TM1.[MobileNewAssetID], TM1.[NewAssetNo], TM1.[NewAssetTypeCode], TM1.[NewAssetSiteBarcode], TM1.[NewAssetLocationCode], TM1.[NewAssetDescription], TM1.[NewAssetSerialNo], TM1.[NewAssetDepartmentCode] FROM [eaMobileNewAsset] TM1" + (m_WhereString + (orderString + " ")))
        End If
        cmeaMobileNewAssetSelect2 = connDefault.GetCommand(scmdbuf, False)
        If cmeaMobileNewAssetSelect2.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileNewAssetSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
        End If
        ' Computes the padded value again, because the paging count above overwrote lV8strAsse.
        lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(AV8strAsse), 50, "%")
        cmeaMobileNewAssetSelect2.SetParameter(0, lV8strAsse)
        cmeaMobileNewAssetSelect2.ErrorMask = cmeaMobileNewAssetSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
        eaMobileNewAssetSelect2 = cmeaMobileNewAssetSelect2.FetchData()

        Dim rowCount As Integer = 0

        ' rowCount never equals a negative maxRows, so a full fill reads until the reader is
        ' exhausted. Each pass handles the current row before calling Read.
        While cmeaMobileNewAssetSelect2.HasMoreRows AndAlso rowCount <> maxRows


            m_MobileNewAssetID = dsDefault.Db.GetInt64(eaMobileNewAssetSelect2, 0, m__MobileNewAssetIDIsNull)


            m_NewAssetNo = dsDefault.Db.GetString(eaMobileNewAssetSelect2, 1, m__NewAssetNoIsNull)


            m_NewAssetTypeCode = dsDefault.Db.GetString(eaMobileNewAssetSelect2, 2, m__NewAssetTypeCodeIsNull)


            m_NewAssetSiteBarcode = dsDefault.Db.GetString(eaMobileNewAssetSelect2, 3, m__NewAssetSiteBarcodeIsNull)


            m_NewAssetLocationCode = dsDefault.Db.GetString(eaMobileNewAssetSelect2, 4, m__NewAssetLocationCodeIsNull)


            m_NewAssetDescription = dsDefault.Db.GetString(eaMobileNewAssetSelect2, 5, m__NewAssetDescriptionIsNull)


            m_NewAssetSerialNo = dsDefault.Db.GetString(eaMobileNewAssetSelect2, 6, m__NewAssetSerialNoIsNull)


            m_NewAssetDepartmentCode = dsDefault.Db.GetString(eaMobileNewAssetSelect2, 7, m__NewAssetDepartmentCodeIsNull)


            ' Creates a row that is not yet in the table; AddRowEamobilenewasset adds it.
            roweaMobileNewAsset = vwMobileAssetSet.eaMobileNewAsset.NeweaMobileNewAssetRow
            roweaMobileNewAsset("MobileNewAssetID") = IIf(m__MobileNewAssetIDIsNull, Convert.DBNull, CObj(m_MobileNewAssetID))


            roweaMobileNewAsset("NewAssetNo") = IIf(m__NewAssetNoIsNull, Convert.DBNull, CObj(m_NewAssetNo))


            roweaMobileNewAsset("NewAssetTypeCode") = IIf(m__NewAssetTypeCodeIsNull, Convert.DBNull, CObj(m_NewAssetTypeCode))


            roweaMobileNewAsset("NewAssetSiteBarcode") = IIf(m__NewAssetSiteBarcodeIsNull, Convert.DBNull, CObj(m_NewAssetSiteBarcode))


            roweaMobileNewAsset("NewAssetLocationCode") = IIf(m__NewAssetLocationCodeIsNull, Convert.DBNull, CObj(m_NewAssetLocationCode))


            roweaMobileNewAsset("NewAssetDescription") = IIf(m__NewAssetDescriptionIsNull, Convert.DBNull, CObj(m_NewAssetDescription))


            roweaMobileNewAsset("NewAssetSerialNo") = IIf(m__NewAssetSerialNoIsNull, Convert.DBNull, CObj(m_NewAssetSerialNo))


            roweaMobileNewAsset("NewAssetDepartmentCode") = IIf(m__NewAssetDepartmentCodeIsNull, Convert.DBNull, CObj(m_NewAssetDepartmentCode))

            AddRowEamobilenewasset()
            rowCount += 1
            cmeaMobileNewAssetSelect2.HasMoreRows = eaMobileNewAssetSelect2.Read()
        End While
        eaMobileNewAssetSelect2.Close()
        ' Disposes the store after reading; Fill and FillPage call Cleanup again in their Finally
        ' blocks.
        Cleanup()
    End Sub

    ''' <summary>
    ''' Disposes dsDefault; no method in this class creates it again after the constructor.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges after the add marks the row Unchanged, so the filled set carries no pending
    ''' inserts.
    ''' </summary>
    Private Sub AddRowEamobilenewasset()
        vwMobileAssetSet.eaMobileNewAsset.AddeaMobileNewAssetRow(roweaMobileNewAsset)
        roweaMobileNewAsset.AcceptChanges()
    End Sub

    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmeaMobileNewAssetSelect1 As ReadWriteCommand
    Private cmeaMobileNewAssetSelect2 As ReadWriteCommand
    Private roweaMobileNewAsset As vwMobileAssetDataSet.eaMobileNewAssetRow
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private dsDefault As Deklarit.Data.DataStore

    ''' <summary>
    ''' Setting Filter converts the condition with QueryHelper.AddFilterString. executePrivate then
    ''' places the result directly before the NewAssetNo condition.
    ''' </summary>
    Public Property Filter() As String Implements IvwMobileAssetDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Eamobilenewasset()
        [Order] = New ArrayList()

    End Sub

#Region "Implements System.Data.IDataAdapter"
    ''' <summary>
    ''' Returns the data set's existing tables as an array and ignores schemaType; no schema is read
    ''' from the database.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dataTables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    ''' <summary>
    ''' Always reports Passthrough; any value assigned is discarded.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property


    ''' <summary>
    ''' Always reports Ignore; any value assigned is discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property


    ''' <summary>
    ''' The view cannot be written: every call throws InvalidOperationException.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function


    ''' <summary>
    ''' SQL text for each Attribute member, in enum order. TM1 is the table alias used by every row
    ''' query.
    ''' </summary>
    Private Shared attributeNames As String() = {
        "TM1.[MobileNewAssetID]",
        "TM1.[NewAssetNo]",
        "TM1.[NewAssetTypeCode]",
        "TM1.[NewAssetSiteBarcode]",
        "TM1.[NewAssetLocationCode]",
        "TM1.[NewAssetDescription]",
        "TM1.[NewAssetSerialNo]",
        "TM1.[NewAssetDepartmentCode]"
        }

    ''' <summary>
    ''' Returns a new empty collection on each call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

#End Region


End Class 'vwMobileAssetDataAdapter
