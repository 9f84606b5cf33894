' Fills a typed report dataset with active asset types joined to their companies, filtered by a
' supplier-name pattern. It can fill every matching row or one page of rows, and it can count the
' matching rows. Each Fill or FillPage call resets state in Initialize, opens a connection from
' the DataStore, and stores the supplier name both in the cached fill parameter and in AV8strSupp.
' It then rebuilds the ORDER BY text from Order and runs executePrivate, which builds the SQL,
' reads the rows and adds them to the dataset. Filter and Order must be set before filling,
' because their text is read while the SQL is built.
Imports System.Data
Imports System.Data.Common
Imports Deklarit.Utils
Imports Deklarit.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Public Class vwReportAssetTypesDataAdapter
    Implements IDataAdapter
    Implements IvwReportAssetTypesDataAdapter
    ' el vwReportAssetTypesDataAdapter usa la tabla eaAssetType
    Private vwReportAssetTypesSet As vwReportAssetTypesDataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection; if it is still Nothing, Initialize takes it from the
    ''' thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    ''' <summary>
    ''' Holds the output of QueryHelper.AddFilterString for Filter and is pasted right after " WHERE
    ''' " in executePrivate; the count query in GetInternalRecordCount builds its own WHERE text
    ''' without it.
    ''' </summary>
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' ORDER BY text rebuilt from Order before each fill; reverseOrderString flips every direction.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    ''' <summary>
    ''' One-element parameter array holding the last supplier name, created lazily by
    ''' GetFillParameters.
    ''' </summary>
    Private fillDataParameters As DbParameter()
    Private roweaAssetType As vwReportAssetTypesDataSet.eaAssetTypeRow

    ''' <summary>
    ''' Total rows from the count query; m_TopRowCount is the number of rows that fall on the
    ''' requested page.
    ''' </summary>
    Private m_RecordCount As Int32
    Private m_TopRowCount As Int32
    Private m_CompanyID As Int64
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    ''' <summary>
    ''' Null flags set by the Db.Get* reads, which decide whether a row column gets DBNull.
    ''' </summary>
    Private m__AssetTypeNameIsNull As Boolean
    Private m__AssetTypeDescriptionIsNull As Boolean
    Private m__CompanyNameIsNull As Boolean
    Private m__AssetTypeIsActiveIsNull As Boolean
    Private m_AssetTypeIsActive As Boolean
    Private m__CompanyIDIsNull As Boolean
    Private AV8strSupp As String
    Private lV8strSupp As String
    Private m_AssetTypeName As String
    Private m_AssetTypeDescription As String
    Private m_CompanyName As String
    Private dsDefault As DataStore
    Private resourceManager As Resources.ResourceManager
    Private resourceManagerTables As Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Select1 runs the COUNT query and Select2 runs the row query; each has its own reader.
    ''' </summary>
    Private cmeaAssetTypeSelect1 As ReadWriteCommand
    Private eaAssetTypeSelect1 As IDataReader
    Private cmeaAssetTypeSelect2 As ReadWriteCommand
    Private eaAssetTypeSelect2 As IDataReader


    Public Sub New()
        ' One DataStore per adapter, bound to SQL Server through the configured connection string;
        ' Cleanup disposes it.
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", ZenlaRix.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Eaassettype()
        ' Order starts empty, so both strings begin as "".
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

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: Order holding AssetTypeName ascending and CompanyName descending gives " ORDER BY
    ''' TM1.[AssetTypeName],  T2.[CompanyName] DESC" for True, and " ORDER BY  TM1.[AssetTypeName]
    ''' DESC,  T2.[CompanyName]" for False.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim strOrder As String = ""
        Dim strSeparator As String = ""

        ' The ORDER BY keyword is only emitted when there is at least one attribute; an empty list
        ' returns "".
        If ListOrder.Count > 0 Then
            strSeparator = " ORDER BY "
        End If

        Dim NextOrderAttribute As OrderAttribute
        For Each NextOrderAttribute In ListOrder

            ' An attribute whose direction matches the requested one gets no suffix, and any other
            ' gets DESC, so passing False reverses each column.
            If NextOrderAttribute.OrderAttributeAscending = AscendingOrder Then
                strOrder &= strSeparator & " " & NextOrderAttribute.OrderAttributeString
            Else
                strOrder &= strSeparator & " " & NextOrderAttribute.OrderAttributeString & " DESC"
            End If
            strSeparator = ", "
        Next
        Return strOrder
    End Function

    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            ' Fixed value; the setter discards whatever is assigned.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            ' A new empty collection on each call, so no table mappings are ever applied.
            Return New DataTableMappingCollection
        End Get
    End Property

    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        ' Returns the dataset's existing tables without reading any schema from the database; an
        ' empty dataset yields a zero-length array, since the upper bound is -1.
        Dim dataTables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Update
        ' The adapter is read-only; any update attempt fails.
        Throw New InvalidOperationException
    End Function

    Public Overridable Overloads Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        ' Created once, through the SqlClient provider factory, and cached for later calls.
        If fillDataParameters Is Nothing Then
            ' factory abstracto
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim p0 As DbParameter = factory.CreateParameter()
            p0.ParameterName = "strSupplierName"
            p0.DbType = DbType.String
            fillDataParameters = New DbParameter() {p0}

        End If
        Return fillDataParameters
    End Function

    Private Overloads Sub SetFillParameters(ByVal strSupplierName As String)

        ' Ensures the array exists before its single slot is written.
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = strSupplierName
    End Sub

    Public Overridable Overloads Function Fill(ByVal dataSet As vwReportAssetTypesDataSet, ByVal strSupplierName As String) As Integer Implements IvwReportAssetTypesDataAdapter.Fill
        ' Initialize must run first because it clears AV8strSupp; the supplier name is stored
        ' after it.
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.vwReportAssetTypesSet = dataSet
        SetFillParameters(strSupplierName)
        AV8strSupp = strSupplierName
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
            ' startRow 0 with maxRows -1 selects the unpaged query, and the read loop never stops
            ' on count, because intRowCount never equals -1.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        ' Always returns 0, not the number of rows added.
        Return 0
    End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As vwReportAssetTypesDataSet, ByVal strSupplierName As String, ByVal startRow As Int32, ByVal maxRows As Int32) As Integer Implements IvwReportAssetTypesDataAdapter.FillPage
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.vwReportAssetTypesSet = dataSet
        SetFillParameters(strSupplierName)
        AV8strSupp = strSupplierName
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        Try
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    Public Overridable Function GetRecordCount(ByVal strSupplierName As String) As Integer Implements IvwReportAssetTypesDataAdapter.GetRecordCount
        Try
            ' Stores the name in the fill parameter, so a later Fill(dataSet) without a name
            ' reuses it.
            SetFillParameters(strSupplierName)
            Return GetInternalRecordCount(strSupplierName)
        Finally
            Cleanup()
        End Try

    End Function

    Private Function GetInternalRecordCount(ByVal strSupplierName As String) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' Same join and supplier test as the row query, but without filterString.
        Dim sWhere As String = " WHERE (T1.[AssetTypeIsActive] = 1) AND (T2.[CompanyName] like " & "'%' + @strSupplierName + '%'" & ")"

        ' de la tabla [eaAssetType] obtiene el número de registros
        scmdbuf = "SELECT COUNT(*) FROM (" & "[eaAssetType] T1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = T1.[CompanyID]" & ")" & sWhere & "  "

        cmeaAssetTypeSelect1 = connDefault.GetCommand(scmdbuf, False)
        If cmeaAssetTypeSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetTypeSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSupplierName", DbType.String, 50))
        End If
        ' Right-trims the name and pads it with '%' to 50 characters; for example, "Acme" becomes
        ' "Acme" followed by 46 '%' signs, so the pattern matches any company name containing
        ' "Acme".
        lV8strSupp = StringUtil.PadRight(StringUtil.RTrim(strSupplierName), 50, "%")
        cmeaAssetTypeSelect1.SetParameter(0, lV8strSupp)

        ' Adds DuplicateKey to the command's error mask, keeping any flags already set.
        cmeaAssetTypeSelect1.ErrorMask = cmeaAssetTypeSelect1.ErrorMask Or ErrorMask.DuplicateKey

        eaAssetTypeSelect1 = cmeaAssetTypeSelect1.FetchData

        ' A NULL count is treated as 0.
        If eaAssetTypeSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaAssetTypeSelect1.GetInt32(0)
        End If

        eaAssetTypeSelect1.Close()

        Return m_RecordCount
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IvwReportAssetTypesDataAdapter.Fill
        ' A typed dataset is filled directly; any other dataset is filled through a new typed set
        ' that is then merged into the caller's set.
        Me.vwReportAssetTypesSet = TryCast(dataSet, vwReportAssetTypesDataSet)
        If Not Me.vwReportAssetTypesSet Is Nothing Then
            Return Fill(Me.vwReportAssetTypesSet)
        Else
            Me.vwReportAssetTypesSet = New vwReportAssetTypesDataSet
            Fill(Me.vwReportAssetTypesSet)
            If Not dataSet Is Nothing Then dataSet.Merge(Me.vwReportAssetTypesSet)
            Return 0
        End If
    End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Int32, ByVal maxRows As Int32) As Integer Implements IvwReportAssetTypesDataAdapter.FillPage
        Me.vwReportAssetTypesSet = TryCast(dataSet, vwReportAssetTypesDataSet)
        If Not Me.vwReportAssetTypesSet Is Nothing Then
            Return FillPage(Me.vwReportAssetTypesSet, startRow, maxRows)
        Else
            Me.vwReportAssetTypesSet = New vwReportAssetTypesDataSet
            FillPage(Me.vwReportAssetTypesSet, startRow, maxRows)
            dataSet.Merge(Me.vwReportAssetTypesSet)
            Return 0
        End If
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As vwReportAssetTypesDataSet) As Integer Implements IvwReportAssetTypesDataAdapter.Fill
        ' Needs a supplier name from an earlier GetFillParameters or a named fill; otherwise it
        ' throws ArgumentException.
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, fillDataParameters(0).Value.ToString())
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As vwReportAssetTypesDataSet, ByVal startRow As Int32, ByVal maxRows As Int32) As Integer Implements IvwReportAssetTypesDataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString(), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    Public Sub executePrivate(ByVal startRow As Int32, ByVal maxRows As Int32)
        ' filterString goes straight after " WHERE ", before the fixed active and supplier
        ' conditions.
        m_WhereString = " WHERE " & filterString & "  (TM1.[AssetTypeIsActive] = 1) AND (T2.[CompanyName] like " & "'%' + @strSupplierName + '%'" & ")"
        ' maxRows below 0 means all rows; startRow 0 uses a simple TOP query, and any other
        ' startRow builds a nested page query.
        If maxRows >= 0 Then
            If startRow = 0 Then
                ' obtiene los primeros registros con Top N
                scmdbuf = "SELECT TOP " & maxRows.ToString() & _
                      "  TM1.[AssetTypeID], " & _
                      "TM1.[AssetTypeName], " & _
                      "TM1.[AssetTypeDescription], " & _
                      "T2.[CompanyName], " & _
                      "TM1.[AssetTypeIsActive], " & _
                      "TM1.[CompanyID] FROM (" & "[eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]" & ")" & m_WhereString & orderString
            Else
                ' m_WhereString is built non-empty above, so this comparison never matches and
                ' sWhereSep becomes " AND ".
                If String.Compare(m_WhereString.TrimEnd(CType(" ", Char)), "".TrimEnd(CType(" ", Char)), False, Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If

                ' The count uses the raw supplier name kept in AV8strSupp, which
                ' GetInternalRecordCount pads the same way as the row query.
                Dim tempTotalRowCount As Int32 = GetInternalRecordCount(AV8strSupp)

                ' Example: 25 total rows, startRow 20 and maxRows 10 give 5, because 25 < 30 but
                ' 25 >= 20; startRow 30 gives 0.
                m_TopRowCount = CType(IIf(tempTotalRowCount >= startRow + maxRows, maxRows, IIf(tempTotalRowCount >= startRow, tempTotalRowCount - startRow, 0)), Integer)
                ' On 0 no query runs and the dataset is left unchanged. Otherwise the query takes
                ' the first startRow IDs in order, excludes them, keeps the next maxRows IDs, and
                ' fetches those full rows sorted again.
                If m_TopRowCount = 0 Then
                    Exit Sub
                Else
                    ' obtiene la página de registros siguiente
                    scmdbuf = "SELECT TM1.[AssetTypeID], " & _
                             "TM1.[AssetTypeName], " & _
                             "TM1.[AssetTypeDescription], " & _
                             "T2.[CompanyName], " & _
                             "TM1.[AssetTypeIsActive], " & _
                             "TM1.[CompanyID] FROM (" & "[eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]" & ") " & _
                             "WHERE TM1.[AssetTypeID] IN (" & _
                             " SELECT TOP " & maxRows.ToString() & " " & _
                             "TM1.[AssetTypeID]  " & _
                             "FROM (" & "[eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]" & ")" & m_WhereString & _
                             sWhereSep & "TM1.[AssetTypeID] NOT IN ( " & _
                             "SELECT TOP " & startRow.ToString() & " " & _
                             "TM1.[AssetTypeID]  " & _
                             "FROM (" & "[eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]" & ")" & m_WhereString & orderString & ")" & orderString & ")" & orderString
                End If
            End If
        Else
            ' versión sin paginación: obtiene todos los registros
            scmdbuf = "SELECT TM1.[AssetTypeID], " & _
                              "TM1.[AssetTypeName], " & _
                              "TM1.[AssetTypeDescription], " & _
                              "T2.[CompanyName], " & _
                              "TM1.[AssetTypeIsActive], " & _
                              "TM1.[CompanyID] FROM (" & "[eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[CompanyID]" & ")" & m_WhereString & orderString & " "
        End If

        ' The parameter is added only when the command has none, so a reused command keeps a
        ' single @strSupplierName.
        cmeaAssetTypeSelect2 = connDefault.GetCommand(scmdbuf, False)

        If cmeaAssetTypeSelect2.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetTypeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSupplierName", DbType.String, 50))
        End If
        ' Same right-trim and 50-character '%' padding as the count query.
        lV8strSupp = StringUtil.PadRight(StringUtil.RTrim(AV8strSupp), 50, "%")
        cmeaAssetTypeSelect2.SetParameter(0, lV8strSupp)


        cmeaAssetTypeSelect2.ErrorMask = cmeaAssetTypeSelect2.ErrorMask Or ErrorMask.DuplicateKey


        eaAssetTypeSelect2 = cmeaAssetTypeSelect2.FetchData

        ' Counts rows added, so a page stops at maxRows even if the reader has more.
        Dim intRowCount As Integer = 0

        ' Leer todas las filas y rellenar el dataset con ellas
        While cmeaAssetTypeSelect2.HasMoreRows AndAlso (intRowCount <> maxRows)

            ' Reads columns by ordinal in SELECT order: 1 name, 2 description, 3 company name, 4
            ' active flag, 5 company ID; column 0, the ID, is not read.
            m_AssetTypeName = dsDefault.Db.GetString(eaAssetTypeSelect2, 1, m__AssetTypeNameIsNull)
            m_AssetTypeDescription = dsDefault.Db.GetString(eaAssetTypeSelect2, 2, m__AssetTypeDescriptionIsNull)
            m_CompanyName = dsDefault.Db.GetString(eaAssetTypeSelect2, 3, m__CompanyNameIsNull)
            m_AssetTypeIsActive = dsDefault.Db.GetBoolean(eaAssetTypeSelect2, 4, m__AssetTypeIsActiveIsNull)
            m_CompanyID = dsDefault.Db.GetInt64(eaAssetTypeSelect2, 5, m__CompanyIDIsNull)
            m_CompanyName = dsDefault.Db.GetString(eaAssetTypeSelect2, 3, m__CompanyNameIsNull)
            ' Only the four columns below are set on the new row.
            Me.roweaAssetType = Me.vwReportAssetTypesSet.eaAssetType.NeweaAssetTypeRow()

            ' IIf evaluates both branches, and the flag picks DBNull when the column was NULL.
            Me.roweaAssetType("AssetTypeName") = IIf(m__AssetTypeNameIsNull, Convert.DBNull, m_AssetTypeName)
            Me.roweaAssetType("AssetTypeDescription") = IIf(m__AssetTypeDescriptionIsNull, Convert.DBNull, m_AssetTypeDescription)
            Me.roweaAssetType("CompanyName") = IIf(m__CompanyNameIsNull, Convert.DBNull, m_CompanyName)

            Me.roweaAssetType("AssetTypeIsActive") = IIf(m__AssetTypeIsActiveIsNull, Convert.DBNull, m_AssetTypeIsActive)

            AddRowEaassettype()
            intRowCount += 1
            ' The loop advances by storing Read()'s result in HasMoreRows.
            cmeaAssetTypeSelect2.HasMoreRows = eaAssetTypeSelect2.Read()
        End While
        eaAssetTypeSelect2.Close()
        ' Disposes the DataStore here; the calling Fill calls Cleanup again in its Finally block.
        Cleanup()

    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()

    End Sub

    Private Sub AddRowEaassettype()

        ' AcceptChanges marks each added row Unchanged, so the filled set holds no pending
        ' inserts.
        Me.vwReportAssetTypesSet.eaAssetType.AddeaAssetTypeRow(Me.roweaAssetType)
        Me.roweaAssetType.AcceptChanges()

    End Sub
    Public Property Filter() As String Implements IvwReportAssetTypesDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The converted text is used by the next fill only; the current SQL is not rebuilt.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property


    Private Sub Init_order_Eaassettype()
        Order = New ArrayList()

    End Sub
    Public Enum Attribute
        AssetTypeName
        AssetTypeDescription
        CompanyName
        AssetTypeIsActive
    End Enum

    ''' <summary>
    ''' Indexed by the Attribute enum, so each name must stay at the same position as its enum
    ''' member.
    ''' </summary>
    Private Shared attributeNames As String() = New String() {"TM1.[AssetTypeName]", "TM1.[AssetTypeDescription]", "T2.[CompanyName]", "TM1.[AssetTypeIsActive]"}

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' One ORDER BY column for the Order list; GetOrderString reads OrderAttributeString and
    ''' OrderAttributeAscending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ''' <summary>
        ''' Resolves the column text at construction time from attributeNames.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Defaults to ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class


    Private Sub Initialize()
        ' Both resource managers are set on each fill; the code shown here does not read them.
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        AV8strSupp = ""

        scmdbuf = ""

        m_WhereString = ""
        lV8strSupp = ""

        m_RecordCount = 0
        sWhereSep = ""

        m_TopRowCount = 0
        m__AssetTypeNameIsNull = False
        m_AssetTypeName = ""
        m__AssetTypeDescriptionIsNull = False
        m_AssetTypeDescription = ""
        m__CompanyNameIsNull = False
        m_CompanyName = ""
        m__AssetTypeIsActiveIsNull = False
        m_AssetTypeIsActive = False
        m__CompanyIDIsNull = False
        m_CompanyID = 0

        ' An explicitly set transaction wins; only when none is set is the thread slot consulted.
        If Transaction Is Nothing Then
            Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)

        End If

    End Sub
End Class
