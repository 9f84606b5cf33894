Imports DeKlarit.Data
Imports System
Imports System.Resources

Public Class vwCommsLocationDataAdapter
    Implements System.Data.IDataAdapter, IvwCommsLocationDataAdapter

    ''' <summary>
    ''' Enumerates the available attributes.
    ''' </summary>
    Enum Attribute
        ''' <summary>
        ''' The enum values are used as indexes into attributeNames, so members must stay in the
        ''' same order as the entries of that array: LocationName 0, SiteID 1, SiteName 2.
        ''' </summary>
        LocationName
        SiteID
        SiteName
    End Enum

    ''' <summary>
    ''' Helper class that holds the order of each attribute in the list and the order direction
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As vwCommsLocationDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As vwCommsLocationDataAdapter.Attribute, ByVal ascending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = ascending

            ' The SQL column text is resolved here, so an OrderAttribute carries the aliased
            ' column (TM1 or T2) that the queries in this class expect.
            Me.OrderAttributeString = vwCommsLocationDataAdapter.attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal attributeName As vwCommsLocationDataAdapter.Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True

            Me.OrderAttributeString = vwCommsLocationDataAdapter.attributeNames(Me.OrderAttributeName)
        End Sub

    End Class
    
    ' Data member containing the DataSet filled by the Fill() method
    Private vwCommsLocationSet As vwCommsLocationDataSet
    
    ' Data member holding the active transaction
    Private daCurrentTransaction As System.Data.IDbTransaction
    
    ' Private variable used to store the filter being used
    Private filterCondition As String
    
    ' Private variable used to store the filter's string representation
    Private filterString As String
    
    ' Private variable used to store the filter's string representation 
    ' concatenated to other filter strings (for derived inheritance)
    Private filterStringCond As String
    
    ' Private variable storing this collection's order in string form,
    ' ready to be concatenated to a SQL command
    Private orderString As String
    
    ' Private variable storing this collection's order in reverse form,
    ' in string form and ready to be concatenated to a SQL command
    Private reverseOrderString As String
    
    ' Private variable used to store the collection's order
    Private orderArray As ArrayList
    
    ' Private variable easing the process of filling the collection or the record 
    ' using the FillDataRecord method
    Private fillDataParameters As System.Data.Common.DbParameter()
    
    ' Private variable holding the row being built from the values read
    ' from the DataReader
    Private roweaLocation As vwCommsLocationDataSet.eaLocationRow

    Private m_RecordCount As Int32
    Private m_TopRowCount As Int32
    


    ''' <summary>
    ''' Initializes a new instance of the <see cref="vwCommsLocationDataAdapter" /> class.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        
        ' The data store is created once per adapter. Cleanup disposes it at the end of every
        ' Fill, FillPage and GetRecordCount.
        dsDefault = New DeKlarit.Data.DataStore(New DeKlarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        
        Init_order_Ealocation()
        
        ' Order is still the empty default here, so both strings start as "". Fill and FillPage
        ' rebuild them from the current Order.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        
    End Sub

    
    ''' <summary>
    ''' Gets or sets the active transaction to be used while filling the collection.
    ''' </summary>    
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets the order to be used while filling the collection.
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
    ''' Builds a string containing the order to be used in a SQL command from a
    ''' <see cref="ZenlaRix.vwCommsLocationDataAdapter.OrderAttribute"/> 
    ''' ListOrder - an ArrayList of OrderAttribute objects
    ''' AscendingOrder - Boolean, set to true if ascending order is wanted
    ''' Returns the String to be concatenated to a SQL command.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        ' For each attribute in the list, add it to the string and separate
        ' each entry with a comma. Add DESC if the order of the attribute is descending.
        Dim result As String = ""
        Dim attr As OrderAttribute
        Dim sep As String = ""
        
        ' ListOrder must not be Nothing. An empty list yields "" and adds no ORDER BY clause.
        If ListOrder.Count > 0 Then
            sep = " ORDER BY "
        End If
        
        For Each attr In ListOrder
            ' With AscendingOrder False every attribute's direction is flipped. For (LocationName
            ' asc, SiteName desc), True gives " ORDER BY  TM1.[LocationName],  T2.[SiteName] DESC"
            ' and False gives " ORDER BY  TM1.[LocationName] DESC,  T2.[SiteName]".
            If attr.OrderAttributeAscending = AscendingOrder Then
                result = result & sep & " " & attr.OrderAttributeString
            Else
                result = result & sep & " " & attr.OrderAttributeString & " DESC"
            End If
            ' The separator is set after the first attribute is processed
            sep = ", "
        Next
        
        Return result
    End Function

    

#Region " Implementation of the IDataAdapter "

    ''' <summary>
    ''' The setter discards its value, and the getter always reports Passthrough.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, and the getter always reports Ignore.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on each call, so mappings added to it are not
            ' kept.
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Copies the tables of the DataSet into a new array.
    ''' </summary>
    ''' <returns>Array of DataTables.</returns>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim NewTab(dataSet.Tables.Count - 1) As DataTable
        
        dataSet.Tables.CopyTo(NewTab, 0)
        Return NewTab
    End Function

    ''' <summary>
    ''' Not allowed on this DataAdapter.
    ''' </summary>
    ''' <remarks>
    ''' This method is not allowed on a read-only collection. If you try to use it
    ''' on such a collection, it throws an exception.
    ''' </remarks>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' The view is read-only, so any update attempt throws.
        Throw New System.InvalidOperationException
    End Function

    ''' <summary>
    ''' Returns the DataParameters to use in the Fill method or in the FillDataRecord method
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' The empty parameter array is built once and reused on later calls.
        If fillDataParameters Is Nothing Then
            Dim factory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            ' No parameters are used in these methods
            fillDataParameters = New System.Data.Common.DbParameter() {}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Fills the collection that is passed in as a parameter (as a DataSet).
    ''' If the DataSet is of the good type, then this implementation calls
    ''' the regular Fill method in read/update mode.  Otherwise, it returns a
    ''' read-only DataSet.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer
        ' We try to cast our DataSet into an vwCommsLocationDataSet
        vwCommsLocationSet = TryCast(dataSet, vwCommsLocationDataSet)
        
        ' TryCast gives Nothing for any other DataSet type. The static type of vwCommsLocationSet
        ' makes the call below bind to the typed overload, not back to this method.
        If Not (vwCommsLocationSet Is Nothing) Then
            ' It is ours, we use the regular Fill
            Return Me.Fill(vwCommsLocationSet)
        End If

        ' It isn't ours, we create a DataSet with one table and we fill it
        vwCommsLocationSet = New vwCommsLocationDataSet
        ' A foreign DataSet is filled through a private typed set, and its rows are then merged
        ' into the caller's set. Both paths return 0, not a row count.
        Me.Fill(vwCommsLocationSet)
        dataSet.Merge(vwCommsLocationSet)
        Return 0
    End Function

    ''' <summary>
    ''' Both interfaces route through here to the untyped overload, which picks the typed path when
    ''' it can.
    ''' </summary>
    Private Function IDataAdapterFill(ByVal dataSet As DataSet) As Integer Implements IvwCommsLocationDataAdapter.Fill, System.Data.IDataAdapter.Fill
        Return Fill(dataSet)
    End Function

    ''' <summary>
    ''' Fills the collection that is passed in as a parameter (as a DataSet).
    ''' If the DataSet is of the good type, then this implementation calls
    ''' the regular FillPage method in read/update mode.  Otherwise, it returns a
    ''' read-only DataSet.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCommsLocationDataAdapter.FillPage
        ' We try to cast our DataSet into an vwCommsLocationDataSet
        vwCommsLocationSet = TryCast(dataSet, vwCommsLocationDataSet)
        
        If Not (vwCommsLocationSet Is Nothing) Then

            ' It is ours, we use the regular Fill
            Return Me.FillPage(vwCommsLocationSet, startRow, maxRows)
        End If

        ' It isn't ours, we create a DataSet with one table and fill it
        vwCommsLocationSet = New vwCommsLocationDataSet
        ' Same pattern as Fill: page into a private typed set, then merge into the caller's set.
        Me.FillPage(vwCommsLocationSet, startRow, maxRows)
        dataSet.Merge(vwCommsLocationSet)
        Return 0
    End Function


#End Region

    ''' <summary>
    ''' Fills the collection that is passed in as a parameter with
    ''' all the records computed by the DataAdapter
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwCommsLocationDataSet) As Integer Implements IvwCommsLocationDataAdapter.Fill

        ' Initialize must run before the connection is taken, because it may pick up the
        ' transaction from the thread slot.
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwCommsLocationSet = dataSet

        roweaLocation = vwCommsLocationSet.eaLocation.NeweaLocationRow()

        ' Initialize the order strings
        orderString = GetOrderString(Order, True)
        ' Rebuilt on every call so that changes to Order made after construction take effect.
        reverseOrderString = GetOrderString(Order, False)

        ' A maxRows of -1 selects the unpaged query, and RowCount never equals -1, so every row is
        ' read. Cleanup in Finally disposes the data store even when the query throws.
        Try
            ' Let a hidden private procedure do the real work
            ExecutePrivate(0, -1)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Fills the collection that is passed in as a parameter with
    ''' all the records computed by the DataAdapter between
    ''' a "startRow" and a "maxRows"
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwCommsLocationDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwCommsLocationDataAdapter.FillPage

        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwCommsLocationSet = dataSet

        roweaLocation = vwCommsLocationSet.eaLocation.NeweaLocationRow()

        ' Initialize the order strings
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        ' startRow is the number of ordered rows to skip, and maxRows is the page size.
        Try
            ' Let a hidden private procedure do the real work
            ExecutePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function


    ''' <summary>
    ''' Computes the count of all the records in the view.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IvwCommsLocationDataAdapter.GetRecordCount
        ' Cleanup runs even if the count query fails.
        Try
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim sFromTable As String = ""

        ' The count covers every location joined to an existing site. Filter is not applied here,
        ' and locations without a matching site are not counted.
        scmdbuf = "SELECT COUNT(*) FROM (" & _
            "[eaLocation] T1 " & _
            "INNER JOIN [eaSite] T2 ON T2.[SiteID] = T1.[SiteID]" & _
            ")" & sFromTable & "  "
        cmeaLocationSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmeaLocationSelect1.ErrorMask = cmeaLocationSelect1.ErrorMask Or ErrorMask.NotFound
        eaLocationSelect1 = cmeaLocationSelect1.FetchData()

        ' A null result is reported as a count of 0.
        If eaLocationSelect1.IsDBNull(0) Then
            ' Record not found - return a default value
            m_RecordCount = 0
        Else
            m_RecordCount = eaLocationSelect1.GetInt32(0)
        End If
        eaLocationSelect1.Close()

        Return m_RecordCount
    End Function


    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' The trailing spaces keep the filter separated from the ORDER BY text that follows it.
        m_WhereString = filterString & "  "
        Dim RowCount As Integer

        If maxRows >= 0 Then
            ' The first page needs no skipping, so a plain TOP maxRows is enough.
            If startRow = 0 Then
                scmdbuf = "SELECT " & _
                "TOP " & maxRows.ToString & "  " & _
                "TM1.[LocationID], " & _
                "TM1.[LocationName], " & _
                "TM1.[SiteID], " & _
                "T2.[SiteName] " & _
                "FROM ([eaLocation] TM1 " & _
                            "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & _
                            ")" & m_WhereString & orderString
            Else
                ' Find out if the Where clause is empty
                If (m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c)) Then
                    ' The NOT IN condition either starts the WHERE clause or is joined to the
                    ' existing filter.
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If

                Dim rc As Integer = GetInternalRecordCount()

                ' Rows left on this page. With maxRows 10: rc 40 and startRow 20 gives 10; rc 25
                ' gives 5; rc 15 gives 0.
                m_TopRowCount = CInt(IIf(rc >= startRow + maxRows, maxRows, IIf(rc >= startRow, rc - startRow, 0)))

                ' An empty page returns before any query runs and adds no rows.
                If m_TopRowCount = 0 Then
                    Return
                End If

                ' The innermost TOP startRow selects the rows to skip, the middle TOP maxRows
                ' takes the next ones, and the outer query reorders them. With an empty Order the
                ' TOP selections have no defined order in SQL, so consecutive pages can overlap or
                ' miss rows.
                scmdbuf = "SELECT " & _
                "TM1.[LocationID], " & _
                "TM1.[LocationName], " & _
                "TM1.[SiteID], " & _
                "T2.[SiteName] " & _
                "FROM ([eaLocation] TM1 " & _
                            "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & _
                            ") " & _
                    "WHERE TM1.[LocationID] IN ( " & _
                                    "SELECT TOP " & maxRows.ToString & " TM1.[LocationID] " & _
                                     " FROM ([eaLocation] TM1 " & _
                                     "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & _
                                     ")" & _
                                    m_WhereString & sWhereSep & "TM1.[LocationID] NOT IN ( " & _
                                            "SELECT TOP " & startRow.ToString & " TM1.[LocationID] " & _
                                             " FROM ([eaLocation] TM1 " & _
                                             "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & _
                                             ")" & m_WhereString & orderString & ")" & orderString & ")" & orderString
            End If
        Else
            scmdbuf = "SELECT " & _
                "TM1.[LocationID], " & _
                "TM1.[LocationName], " & _
                "TM1.[SiteID], " & _
                "T2.[SiteName] " & _
                "FROM ([eaLocation] TM1 " & _
                            "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & _
                            ")" & m_WhereString & orderString & " "
        End If
            

        cmeaLocationSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmeaLocationSelect2.ErrorMask = cmeaLocationSelect2.ErrorMask Or ErrorMask.NotFound
        ' The loop reads the current row before it calls Read, so the first row must already be
        ' positioned when FetchData returns.
        eaLocationSelect2 = cmeaLocationSelect2.FetchData()

        RowCount = 0
        ' Stops after maxRows rows. With -1 the limit is never reached.
        While cmeaLocationSelect2.HasMoreRows AndAlso Not RowCount = maxRows


            ' Ordinals 1 to 3 must match the SELECT list. Column 0, LocationID, is selected but
            ' not copied into the row.
            m_LocationName = dsDefault.Db.GetString(eaLocationSelect2, 1, m__LocationNameIsNull)

            m_SiteID = dsDefault.Db.GetInt64(eaLocationSelect2, 2, m__SiteIDIsNull)

            m_SiteName = dsDefault.Db.GetString(eaLocationSelect2, 3, m__SiteNameIsNull)

            m_SiteName = dsDefault.Db.GetString(eaLocationSelect2, 3, m__SiteNameIsNull)


            roweaLocation = vwCommsLocationSet.eaLocation.NeweaLocationRow()

            ' IIf evaluates both branches and returns Object, so each value is cast to Object, and
            ' a null flag stores DBNull.
            roweaLocation("LocationName") = IIf(m__LocationNameIsNull, DBNull.Value, CType(m_LocationName, Object))
            roweaLocation("SiteID") = IIf(m__SiteIDIsNull, DBNull.Value, CType(m_SiteID, Object))
            roweaLocation("SiteName") = IIf(m__SiteNameIsNull, DBNull.Value, CType(m_SiteName, Object))

            ' A fresh row is created for each record before it is added.
            AddRowEalocation()

            RowCount = RowCount + 1
            cmeaLocationSelect2.HasMoreRows = eaLocationSelect2.Read()
        End While
        eaLocationSelect2.Close()


        ' Fill and FillPage call Cleanup again in their Finally blocks, so on the normal path the
        ' data store is disposed twice.
        Cleanup()

    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub


    Private Sub AddRowEalocation()
        vwCommsLocationSet.eaLocation.AddeaLocationRow(roweaLocation)
        ' Loaded rows are marked Unchanged, so the DataSet holds no pending inserts.
        roweaLocation.AcceptChanges()
    End Sub


    ''' <summary>
    ''' Sets the filter to be used by the Fill() method.
    ''' </summary>
    Public Property Filter() As String Implements IvwCommsLocationDataAdapter.Filter
        Get
            Return Me.filterCondition
        End Get
        Set(ByVal Value As String)
            ' The derived filterString is appended as-is after the FROM clause of every query, so
            ' it must be valid SQL for the aliases TM1 and T2.
            Me.filterCondition = Value
            Me.filterString = Deklarit.Data.QueryHelper.GetFilterString(Me.filterCondition)
            Me.filterStringCond = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property


    ' Initialization of default order
    Private Sub Init_order_Ealocation()
        ' No order by default
        Order = New ArrayList
    End Sub

#Region " Implementation of the IvwCommsLocationDataAdapter "

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' The enum value is the index into attributeNames.
        Return attributeNames(attribute)
    End Function

#End Region

#Region " Class Members "
    Private connDefault As DeKlarit.Data.ReadWriteConnection

    ' DataReaders used in the Fill methods
    Private cmeaLocationSelect1 As DeKlarit.Data.ReadWriteCommand
    Private eaLocationSelect1 As System.Data.IDataReader
    Private cmeaLocationSelect2 As DeKlarit.Data.ReadWriteCommand
    Private eaLocationSelect2 As System.Data.IDataReader

    ' Command string used to get the records
    Private scmdbuf As String
    Private m_WhereString As String

    Private sWhereSep As String

    Private m__LocationNameIsNull As Boolean
    Private m_LocationName As String

    Private m__SiteIDIsNull As Boolean
    Private m_SiteID As Int64

    Private m__SiteNameIsNull As Boolean
    Private m_SiteName As String


    ''' <summary>
    ''' Handler for the DataStore
    ''' </summary>
    Private dsDefault As DeKlarit.Data.DataStore

    ''' <summary>
    ''' Resource Manager for this class and libraries
    ''' </summary>
    Private resourceManager As ResourceManager

    ''' <summary>
    ''' Contains the names of CommsLocation attributes in database, to be used when
    ''' generating SQL commands.
    ''' </summary>
    Private Shared attributeNames As String() = { _
        "TM1.[LocationName]", _
        "TM1.[SiteID]", _
        "T2.[SiteName]" _
    }

    ''' <summary>
    ''' Resource Manager for all tables in this application
    ''' </summary>
    ''' <remarks>
    ''' All Table names are defined in Tables.resx file
    ''' </remarks>
    Private resourceManagerTables As ResourceManager

#End Region

    Private Sub Initialize()
        ' Read resources for errors
        resourceManager = DeKlarit.Utils.ResourceManager.Instance
        ' A new ResourceManager is created on every Fill, FillPage and GetRecordCount.
        resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        ' Initialize data members
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0

        sWhereSep = ""
        m_TopRowCount = 0

        m__LocationNameIsNull = False
        m_LocationName = ""
        m__SiteIDIsNull = False
        m_SiteID = 0
        m__SiteNameIsNull = False
        m_SiteName = ""
        ' If there is no transaction setup, we try to get one
        If (Transaction Is Nothing) Then
            ' A thread-slot transaction is used only when none has been set. Once assigned, it
            ' stays for every later call on this instance.
            Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub


End Class
