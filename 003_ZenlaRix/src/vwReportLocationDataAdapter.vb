' Read-only adapter that fills the eaLocation table of a vwReportLocationDataSet with active
' locations of active sites whose site description contains a search string, joining eaLocation to
' eaSite. Every Fill and FillPage overload ends in the typed overloads that take
' strSiteDescription. Those reset state in Initialize, get a connection from the DataStore within
' Transaction or the thread's stored transaction, and rebuild the ORDER BY text from Order. They
' then call executePrivate, which builds the SQL, reads rows and appends them. Filter and Order
' are read at fill time, so set them first. GetRecordCount runs a separate COUNT query with the
' same search, and Update always throws.
Option Strict Off
Option Explicit On

Imports Deklarit.Data 
Imports Deklarit.Utils

Imports System.Data
Imports System.Resources
Imports System.Data.SqlClient
Imports System.Threading

Public Class vwReportLocationDataAdapter
    Implements Data.IDataAdapter, IvwReportLocationDataAdapter

#Region "Declaration of Instance Variables"

    #Region "Structures declarations"

    ''' <summary>
    ''' One sort key for Order: the enum value, its direction, and the SQL column text looked up in
    ''' attributeNames by the enum's ordinal, so the enum and that array must list columns in the
    ''' same order.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As vwReportLocationDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = vwReportLocationDataAdapter.attributeNames(CType(Me.OrderAttributeName, Int32))
        End Sub
        ''' <summary>
        ''' The single-argument form sorts ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = vwReportLocationDataAdapter.attributeNames(CType(Me.OrderAttributeName, Int32))
        End Sub
    End Class

    #End Region
    #Region "Instance variables for data containers"
    ''' <summary>
    ''' Target data set of the current fill; executePrivate appends rows to its eaLocation table.
    ''' </summary>
    Private vwReportLocationSet As vwReportLocationDataSet
    #End Region

    #Region "Other instance variables"
    ''' <summary>
    ''' Passed to GetReadWriteConnection; when left Nothing, Initialize takes the transaction stored
    ''' in the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    ''' <summary>
    ''' SQL text made from Filter and inserted right after " WHERE ", ahead of the fixed conditions
    ''' in executePrivate.
    ''' </summary>
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' Rebuilt from Order at construction and on each fill; orderString is appended to every select
    ''' that executePrivate builds.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayLIst
    ''' <summary>
    ''' Holds the last search value so the overloads without a strSiteDescription argument can
    ''' repeat it; created lazily by GetFillParameters.
    ''' </summary>
    Private fillDataParameters() As Common.DbParameter

    Private roweaLocation As vwReportLocationDataSet.eaLocationRow
    
    Dim m_RecordCount As Integer
    Dim m_TopRowCount As Integer
    
    Dim m_SiteID As Int64
    
    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim sWhereSep As String
    
    ''' <summary>
    ''' Null flags set by the Db getters for the current row; a set flag makes the row store DBNull
    ''' instead of the value.
    ''' </summary>
    Dim m__SiteDescriptionIsNull As Boolean
    Dim m__LocationDescriptionIsNull As Boolean
    Dim m__LocationIsActiveIsNull As Boolean
    Dim m_LocationIsActive As Boolean
    Dim m__SiteIsActiveIsNull As Boolean
    Dim m_SiteIsActive As Boolean
    Dim m__SiteIDIsNull As Boolean
    
    Dim AV8strSite As String
    Dim lV8strSite As String

    Dim m_SiteDescription As String
    Dim m_LocationDescription As String
    
    ''' <summary>
    ''' One DataStore per adapter instance, using the SQL Server 2005 handler and the configured
    ''' connection string; Cleanup disposes it after fills and counts.
    ''' </summary>
    Dim dsDefault As DataStore = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    Private m_ResourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    Dim connDefault As ReadWriteConnection
    Dim cmeaLocationSelect1 As ReadWriteCommand
    Dim eaLocationSelect1 As IDataReader
    Dim cmeaLocationSelect2 As ReadWriteCommand
    Dim eaLocationSelect2 As IDataReader
    
#End Region
 
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Order starts empty, so both order strings are empty and queries have no ORDER BY until
    ''' attributes are added to Order.
    ''' </summary>
    Sub New()
        Init_order_Ealocation()

        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

    End Sub

#End Region

#Region "Properties"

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
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    #Region "Public - list allowing runtime inspection of DataAdapter attributes, for the purpose of implementing an Order dialog"
    ''' <summary>
    ''' Indexed by the ordinal of Attribute; each entry carries the table alias used in the
    ''' generated SQL.
    ''' </summary>
    Private Shared attributeNames As String() = New String() {"T2.[SiteDescription]", "TM1.[LocationDescription]", "TM1.[LocationIsActive]", "T2.[SiteIsActive]"}
    Public Enum Attribute
        SiteDescription
        LocationDescription
        LocationIsActive
        SiteIsActive
        End Enum
    #End Region

    #Region "GetOrderString Function"
    
    ''' <summary>
    ''' Joins the Order entries into an ORDER BY clause; an entry gets DESC when its direction
    ''' differs from AscendingOrder, so False gives the reversed sort. Example: SiteDescription
    ''' ascending then LocationDescription descending yields " ORDER BY  T2.[SiteDescription],
    ''' TM1.[LocationDescription] DESC" for True and " ORDER BY  T2.[SiteDescription] DESC,
    ''' TM1.[LocationDescription]" for False. An empty list yields an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim TempOrderString As String = ""
        Dim TempOrderAttributeSeparator As String = ""
        Dim TempOrderStructure As OrderAttribute
        Dim enumListOrder As IEnumerator
        
        If ListOrder.Count > 0 Then
            TempOrderAttributeSeparator = " ORDER BY "
        End If
          
        enumListOrder = ListOrder.GetEnumerator
        While enumListOrder.MoveNext
            TempOrderStructure = CType(enumListOrder.Current, OrderAttribute)
            If TempOrderStructure.OrderAttributeAscending = AscendingOrder Then
                TempOrderString = TempOrderString & TempOrderAttributeSeparator & " " & TempOrderStructure.OrderAttributeString
            Else
                TempOrderString = TempOrderString & TempOrderAttributeSeparator & " " & TempOrderStructure.OrderAttributeString & " DESC"
            End If
            TempOrderAttributeSeparator = ", "
        End While
        
        Return TempOrderString
    End Function
    
    #End Region
    

#End Region

#Region "Implementation of System.Data.IDataAdapter"
#Region "Public declaration"
    ''' <summary>
    ''' Returns fixed values; the setters here and below discard what they are given.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new empty collection on each call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Returns the data set's existing tables as they are; no schema is read from the database.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim myDataTable(CInt(dataSet.Tables.Count) - 1) As DataTable
        dataSet.Tables.CopyTo(myDataTable, 0)
        Return myDataTable
    End Function

    ''' <summary>
    ''' The adapter only reads, so any update attempt throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    ''' <summary>
    ''' Creates the single strSiteDescription parameter once through the SqlClient provider factory
    ''' and returns that same array on later calls.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim parameter0 As Common.DbParameter = Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
            parameter0.ParameterName = "strSiteDescription"
            parameter0.DbType = DbType.String
            fillDataParameters = New Common.DbParameter() {parameter0}
        End If
        Return fillDataParameters
    End Function
    
    ''' <summary>
    ''' Stores the search value in parameter 0, where the overloads without a search argument read
    ''' it back.
    ''' </summary>
    Private Sub SetFillParameters(ByVal strSiteDescription As String)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = strSiteDescription
    End Sub
#End Region

#Region "Public declaration"
    ''' <summary>
    ''' Returns 0, not the number of rows added; the Finally disposes the data store even when
    ''' executePrivate throws.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwReportLocationDataSet, ByVal strSiteDescription As String) As Integer Implements IvwReportLocationDataAdapter.Fill
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
    
        vwReportLocationSet = dataSet
        SetFillParameters(strSiteDescription)
        AV8strSite = strSiteDescription
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        
        Try
            ' startRow 0 with maxRows -1 makes executePrivate read every matching row.
            executePrivate(0, -1)
        Finally
            Me.Cleanup()
        End Try
        
        Return 0
        
    End Function


    ''' <summary>
    ''' Same steps as Fill, but passes the page bounds on; also returns 0.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As vwReportLocationDataSet, ByVal strSiteDescription As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportLocationDataAdapter.FillPage
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
    
        vwReportLocationSet = dataSet
        SetFillParameters(strSiteDescription)
        AV8strSite = strSiteDescription
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        
        Try
            executePrivate(startRow, maxRows)
        Finally
            Me.Cleanup()
        End Try
        
        Return 0
        
    End Function
#End Region
    
    ''' <summary>
    ''' Stores the search value, then counts matching rows; Cleanup runs whether or not the count
    ''' succeeds.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strSiteDescription As String) As Integer Implements IvwReportLocationDataAdapter.GetRecordCount
        Try
            SetFillParameters(strSiteDescription)
            Return GetInternalRecordCount(strSiteDescription)
        Finally
            Me.Cleanup()
        End Try
    End Function
    
    ''' <summary>
    ''' Counts active locations of active sites whose description matches the search; a NULL count
    ''' becomes 0. executePrivate also calls it to size a page.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal strSiteDescription As String) As Integer
        
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
           
        Dim countWhereString As String = " WHERE (T1.[LocationIsActive] = 1) AND (T2.[SiteIsActive] = 1) AND (T2.[SiteDescription] like '%' + @strSiteDescription + '%')"
        scmdbuf = "SELECT COUNT(*) FROM ([eaLocation] T1 INNER JOIN [eaSite] T2 ON T2.[SiteID] = T1.[SiteID])" & countWhereString & "  "
        cmeaLocationSelect1 = connDefault.GetCommand(scmdbuf, False)
        
        If cmeaLocationSelect1.IDbCommand.Parameters.Count = 0 Then
            ' Size 50 matches the width the search value is padded to below.
            cmeaLocationSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteDescription",DbType.String,50))
        End If
        ' Right-trimmed and padded with '%' to 50 characters: "North  " becomes "North" plus 45
        ' '%', and with the '%' the SQL adds on both sides, the LIKE matches any description
        ' containing "North".
        lV8strSite = StringUtil.PadRight(StringUtil.RTrim(strSiteDescription),50,"%")
        
        cmeaLocationSelect1.SetParameter(0,lV8strSite)
        cmeaLocationSelect1.ErrorMask = cmeaLocationSelect1.ErrorMask Or ErrorMask.NotFound
        
        eaLocationSelect1 = cmeaLocationSelect1.FetchData
        
        If eaLocationSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaLocationSelect1.GetInt32(0)
        End If
        
        eaLocationSelect1.Close()
        
        Return m_RecordCount
       
    End Function
    
    ''' <summary>
    ''' A typed set is filled directly; any other DataSet gets a temporary typed set that is filled
    ''' and then merged into it. Both paths repeat the search value stored by an earlier call.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwReportLocationDataAdapter.Fill
        vwReportLocationSet = TryCast(dataSet, vwReportLocationDataSet)
        If Not vwReportLocationSet Is Nothing Then
            Return Fill(vwReportLocationSet)
        Else
            vwReportLocationSet = New vwReportLocationDataSet
            Fill(vwReportLocationSet)
            dataSet.Merge(vwReportLocationSet)
             Return 0 
        End If
    End Function
    
    ''' <summary>
    ''' Same dispatch as the untyped Fill, keeping the page bounds.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportLocationDataAdapter.FillPage
        vwReportLocationSet = TryCast(dataSet, vwReportLocationDataSet)
        If Not vwReportLocationSet Is Nothing Then
            Return FillPage(vwReportLocationSet,  startRow, maxRows)
        Else
            vwReportLocationSet = New vwReportLocationDataSet
            FillPage(vwReportLocationSet,  startRow, maxRows)
            dataSet.Merge(vwReportLocationSet)
          Return 0 
        End If
    End Function

    ''' <summary>
    ''' Repeats the last stored search; throws ArgumentException when no search parameter has been
    ''' created yet.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As vwReportLocationDataSet) As Integer Implements IvwReportLocationDataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, fillDataParameters(0).Value.ToString)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function
    
    Public Overridable Function FillPage(ByVal dataSet As vwReportLocationDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportLocationDataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            Me.FillPage(dataSet, fillDataParameters(0).Value.ToString, startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
   
    End Function
    
#End Region

    ''' <summary>
    ''' Builds one of three selects. A negative maxRows reads all matches, and startRow 0 uses TOP
    ''' maxRows. Any other start uses nested subqueries on LocationID to return the rows after the
    ''' first startRow in orderString order. Rows are then copied into eaLocation until the reader
    ''' ends or maxRows rows have been added.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        
        ' filterString goes before the fixed conditions, which keep only active locations of
        ' active sites whose description matches the search.
        m_WhereString = " WHERE " & filterString & "  (TM1.[LocationIsActive] = 1) AND (T2.[SiteIsActive] = 1) AND (T2.[SiteDescription] like '%' + @strSiteDescription + '%')"
       
        If maxRows >= 0 Then
            
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[LocationID], T2.[SiteDescription], TM1.[LocationDescription], TM1.[LocationIsActive], T2.[SiteIsActive], TM1.[SiteID] FROM ([eaLocation] TM1 INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID])" & m_WhereString & orderString
            Else
                
                If m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c) Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                
                ' Counts the matches first so that a page past the end skips the query.
                Dim iRecordCount As Integer = GetInternalRecordCount(AV8strSite)
                
                ' Rows left for this page: with 25 matches, startRow 20 and maxRows 10 it is 5;
                ' with 40 matches it is 10; with 15 matches it is 0 and the method returns without
                ' adding rows.
                m_TopRowCount = CInt(IIf(iRecordCount >= startRow + maxRows, maxRows, IIf(iRecordCount >= startRow, iRecordCount - startRow, 0)))
                
                If m_TopRowCount = 0 Then
                    Exit Sub
                End If
                ' The innermost query takes the first startRow IDs in order, the middle one the
                ' next maxRows IDs not among them, and the outer select returns those rows sorted
                ' again by orderString.
                scmdbuf = "SELECT TM1.[LocationID], T2.[SiteDescription], TM1.[LocationDescription], TM1.[LocationIsActive], T2.[SiteIsActive], TM1.[SiteID] FROM ([eaLocation] TM1 INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]) WHERE TM1.[LocationID] IN ( SELECT TOP " & maxRows.ToString & " TM1.[LocationID]  FROM ([eaLocation] TM1 INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID])" & m_WhereString & _
                sWhereSep & "TM1.[LocationID] NOT IN ( SELECT TOP " & startRow.ToString & " TM1.[LocationID]  FROM ([eaLocation] TM1 INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID])" & m_WhereString & orderString & ")" & orderString & ")" & orderString
            End If
        Else
            scmdbuf = "SELECT TM1.[LocationID], T2.[SiteDescription], TM1.[LocationDescription], TM1.[LocationIsActive], T2.[SiteIsActive], TM1.[SiteID] FROM ([eaLocation] TM1 INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID])" & m_WhereString & orderString & " "
        End If

        cmeaLocationSelect2 = connDefault.GetCommand(scmdbuf, False)
        
        If cmeaLocationSelect2.IDbCommand.Parameters.Count = 0 Then
            cmeaLocationSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteDescription",DbType.String,50))
        End If
        lV8strSite = StringUtil.PadRight(StringUtil.RTrim(AV8strSite),50,"%")
        
        cmeaLocationSelect2.SetParameter(0,lV8strSite)
        cmeaLocationSelect2.ErrorMask = cmeaLocationSelect2.ErrorMask Or ErrorMask.NotFound
        
        eaLocationSelect2 = cmeaLocationSelect2.FetchData
        Dim i As Integer = 0
        ' i never equals a negative maxRows, so an unpaged fill reads to the end of the result.
        While cmeaLocationSelect2.HasMoreRows AndAlso i <> maxRows
            
            ' Ordinals follow the select list; column 0, LocationID, is not read.
            m_SiteDescription = dsDefault.Db.GetString(eaLocationSelect2,1, m__SiteDescriptionIsNull)
            m_LocationDescription = dsDefault.Db.GetString(eaLocationSelect2,2, m__LocationDescriptionIsNull)
            m_LocationIsActive = dsDefault.Db.GetBoolean(eaLocationSelect2,3, m__LocationIsActiveIsNull)
            m_SiteIsActive = dsDefault.Db.GetBoolean(eaLocationSelect2,4, m__SiteIsActiveIsNull)
            m_SiteID = dsDefault.Db.GetInt64(eaLocationSelect2,5, m__SiteIDIsNull)
            
            m_SiteDescription = dsDefault.Db.GetString(eaLocationSelect2,1, m__SiteDescriptionIsNull)
            m_SiteIsActive = dsDefault.Db.GetBoolean(eaLocationSelect2,4, m__SiteIsActiveIsNull)
            
            ' Only the four description and flag columns are written to the new row, each as
            ' DBNull when its null flag is set.
            roweaLocation = vwReportLocationSet.eaLocation.NeweaLocationRow
       
            roweaLocation("SiteDescription") = IIf(m__SiteDescriptionIsNull, Convert.DBNull, m_SiteDescription)
            roweaLocation("LocationDescription") = IIf(m__LocationDescriptionIsNull, Convert.DBNull, m_LocationDescription)
            roweaLocation("LocationIsActive") = IIf(m__LocationIsActiveIsNull, Convert.DBNull, m_LocationIsActive)
            roweaLocation("SiteIsActive") = IIf(m__SiteIsActiveIsNull, Convert.DBNull, m_SiteIsActive)
            
            Call AddRowEalocation
            
            i += 1
            cmeaLocationSelect2.HasMoreRows = eaLocationSelect2.Read
            
         
        End While
   
        eaLocationSelect2.Close()
        Me.Cleanup()
    
        
    End Sub
  
 
    ''' <summary>
    ''' Disposes the data store that fills and counts use.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    
    ''' <summary>
    ''' AcceptChanges right after the add leaves each row Unchanged, so the filled table reports no
    ''' pending changes.
    ''' </summary>
    Private Sub AddRowEalocation()
        vwReportLocationSet.eaLocation.AddeaLocationRow(roweaLocation)
        roweaLocation.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Setting it converts the text through QueryHelper.AddFilterString; the result is used from
    ''' the next fill on.
    ''' </summary>
    Public Property Filter() As String Implements IvwReportLocationDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Ealocation()
        Order = New ArrayList()
    End Sub

    ''' <summary>
    ''' Returns the SQL column text for an attribute, for building sort choices at runtime.
    ''' </summary>
    Shared Public Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CType(attribute, Int32))
    End Function

    ''' <summary>
    ''' Resets per-fill state and loads the resource managers before each fill; when Transaction is
    ''' Nothing, it takes the transaction stored in the thread's named slot.
    ''' </summary>
    Private Sub Initialize()
        m_ResourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        AV8strSite = ""
        scmdbuf = ""
        m_WhereString = ""
        lV8strSite = ""     
        m_RecordCount = 0
        
        sWhereSep = ""
        m_TopRowCount = 0
   
        m__SiteDescriptionIsNull = False
        m_SiteDescription = ""
        m__LocationDescriptionIsNull = False
        m_LocationDescription = ""
        m__LocationIsActiveIsNull = False
        m_LocationIsActive = False
        m__SiteIsActiveIsNull = False
        m_SiteIsActive = False
        m__SiteIDIsNull = False
        m_SiteID = 0

        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData((Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))), IDbTransaction)
        End If
    End Sub
End Class
