Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Imports System.Text
Imports Deklarit.Data
Imports System.Threading
Imports System.Data.Common

''' <summary>
''' Reads the eaMaintenance rows of one occurrence into an sMaintenanceDataSet. Writing is not
''' supported: Update throws, and the mapping and schema settings are fixed. Each Fill or FillPage
''' calls Initialize to reset the working fields, so one instance can serve several occurrences in
''' turn.
''' </summary>
Public Class sMaintenanceDataAdapter
    Implements IDataAdapter
    Implements IsMaintenanceDataAdapter

    ' PUBLIC INTERFACE

    ' Instance property that gives direct access to the typed DataSet
    Private sMaintenanceSet As sMaintenanceDataSet

    'Transaction management
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' A transaction assigned here is kept for later calls. Initialize reads one from the thread's
    ''' named data slot only while this is Nothing.
    ''' </summary>
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ' Filter Publics
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String

    Private orderString As String
    Private reverseOrderString As String
    ' Keep orderArray as private to avoid outside user controlled modifications
    Private orderArray As ArrayList
    ''' <summary>
    ''' Callers share this list, not a copy. The ORDER BY text is rebuilt from it on every Fill,
    ''' FillPage and construction, so changes take effect at the next fill. It must not be Nothing
    ''' when a fill starts, because GetOrderString reads its Count.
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
    ''' Builds the ORDER BY clause. An attribute gets DESC whenever its own direction differs from
    ''' AscendingOrder, so passing False gives the exact reverse of passing True. Example: with the
    ''' default order, True gives " ORDER BY  TM1.[MaintenanceOccursID]" and False gives the same
    ''' text with " DESC" appended. An empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
                                        ByVal AscendingOrder As Boolean) As String
        Dim orderString As String = ""
        Dim separator As String = ""

        ' if at least an attribute is to be included here, we put ORDER BY 
        If ListOrder.Count > 0 Then
            separator = " ORDER BY "
        End If

        Dim oAtt As OrderAttribute
        For Each oAtt In ListOrder
            ' Check if requested order type for this attribute is the same as required in this call 
            If oAtt.OrderAttributeAscending = AscendingOrder Then
                orderString += separator + " " + oAtt.OrderAttributeString
            Else
                orderString += separator + " " + oAtt.OrderAttributeString + " DESC"
            End If

            ' After the first attribute, each further one is joined with a comma instead of the
            ' ORDER BY keyword.
            separator = ", "
        Next oAtt

        Return orderString
    End Function
    ' Default values for missing table and schema actions
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            ' do nothing, not supported
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            ' do nothing, not supported
        End Set
    End Property
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on every call. Mappings added to it are not kept
            ' and never affect a fill.
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ' Not supported batch adapter operations
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Returns the tables already in dataSet and reads no schema from the database. For a
        ' DataSet with no tables the upper bound is -1, which gives an empty array.
        Dim table As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(table, 0)
        Return table
    End Function

    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    ' All user operations are supported in output arguments,
    ' so we don't support object/array parameters here.

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' The parameter is created once and then reused. Its value is the occurrence id that the
        ' parameterless Fill and FillPage overloads read back.
        If fillDataParameters Is Nothing Then
            Dim intOccursIDParam As DbParameter = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter
            intOccursIDParam.ParameterName = "intOccursID"
            intOccursIDParam.DbType = DbType.Int32

            fillDataParameters = New DbParameter() {intOccursIDParam}
        End If
        Return fillDataParameters
    End Function

    ' No public SetFillParameters, binary hierarchical 
    Private Sub SetFillParameters(ByVal intOccursID As Integer)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = intOccursID
    End Sub


    ' No public SelectMethod Fill (even if there is no selection condition)
    Public Overridable Function Fill(ByVal dataSet As sMaintenanceDataSet, ByVal intOccursID As Integer) As Integer Implements IsMaintenanceDataAdapter.Fill

        ' Initialize class instance fields, due to the fact that ADO.NET
        ' calls the constructor only once.
        Initialize()

        'Transaction management
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' Bind the result DataSet to the temp class instance attribute
        sMaintenanceSet = dataSet
        SetFillParameters(intOccursID)
        ' executePrivate binds AV8intOccu rather than fillDataParameters, so the query uses the id
        ' passed to this call. This assignment must come after Initialize, which resets the field
        ' to 0.
        AV8intOccu = intOccursID
        ' Support variable sorting 
        orderString = GetOrderString(Order, True)
        ' Rebuilt on each fill because callers may have changed Order since construction.
        reverseOrderString = GetOrderString(Order, False)

        Try
            ' Call the class 'Execute' method with no start and no count
            ' (both specified into the public FillPage method)
            executePrivate(0, -1)
        Finally
            ' Release temporary class instance fields
            Cleanup()
        End Try

        ' CurrentRecordsFetched used only with paged references
        Return 0
    End Function

    ''' <summary>
    ''' startRow counts from zero and maxRows is the page size. A negative maxRows reads every row;
    ''' executePrivate shows the SQL built for each case.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As sMaintenanceDataSet, ByVal intOccursID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsMaintenanceDataAdapter.FillPage

        ' Initialize class instance fields, due to the fact that ADO.NET
        ' calls the constructor only once.
        Initialize()

        'Transaction management
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' Bind the result DataSet to the temp class instance attribute
        sMaintenanceSet = dataSet
        SetFillParameters(intOccursID)
        AV8intOccu = intOccursID
        ' Support variable sorting 
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            ' Call the class 'Execute' method
            executePrivate(startRow, maxRows)
        Finally
            ' Release temporary class instance fields
            Cleanup()
        End Try

        ' CurrentRecordsFetched used only with paged references
        Return 0
    End Function

    Public Overridable Function GetRecordCount(ByVal intOccursID As Integer) As Integer Implements IsMaintenanceDataAdapter.GetRecordCount
        Try
            SetFillParameters(intOccursID)
            Return GetInternalRecordCount(intOccursID)
        Finally
            Cleanup()
        End Try

    End Function
    Private Function GetInternalRecordCount(ByVal intOccursID As Integer) As Integer
        'Transaction management
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        Dim WhereString4 As String
        'Obtain read/write connection (standard data source and transaction management)

        ' CODE SELECTING MAIN DATA RECORD SOURCE
        WhereString4 = " WHERE [MaintenanceOccursID] = @intOccursID"
        scmdbuf = "SELECT COUNT(*) FROM [eaMaintenance]" + WhereString4 + "  "
        'Set the command with a SQL command
        cmeaMaintenanceSelect1 = connDefault.GetCommand(scmdbuf, False)

        ' Set the command parameters and error mask (needed for connection override)
        If cmeaMaintenanceSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaMaintenanceSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intOccursID", System.Data.DbType.Int32))
        End If

        ' A parameter is added only to a command that has none, so index 0 is always @intOccursID.
        cmeaMaintenanceSelect1.SetParameter(0, intOccursID)
        ' The OR adds the NotFound flag and keeps any bits already set on the command.
        cmeaMaintenanceSelect1.ErrorMask = cmeaMaintenanceSelect1.ErrorMask Or ErrorMask.NotFound
 
        ' Execute the SQL command and obtain a resultset object
        eaMaintenanceSelect1 = cmeaMaintenanceSelect1.FetchData()
 
        ' A NULL in the first column is counted as 0.
        If eaMaintenanceSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaMaintenanceSelect1.GetInt32(0)
        End If
 
        ' Release the resultsets
        eaMaintenanceSelect1.Close()
        

        Return m_RecordCount
    End Function
    ' We need both strong types and system types version 
    ' of implicit interface methods Fill (also for FillPage)
    ' because of overloading 

    ' With no parameters
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer _
        Implements System.Data.IDataAdapter.Fill, _
                   IsMaintenanceDataAdapter.Fill
        ' A typed DataSet goes straight to the typed overload. Any other DataSet is filled through
        ' a temporary typed set that is merged into it afterwards, and the call then returns 0.
        sMaintenanceSet = TryCast(dataSet, sMaintenanceDataSet)
        If (Not (sMaintenanceSet) Is Nothing) Then
            Return Me.Fill(sMaintenanceSet)
        Else
            sMaintenanceSet = New sMaintenanceDataSet
            Me.Fill(sMaintenanceSet)
            dataSet.Merge(sMaintenanceSet)
            Return 0
        End If
    End Function

    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsMaintenanceDataAdapter.FillPage
        sMaintenanceSet = TryCast(dataSet, sMaintenanceDataSet)
        If (Not (sMaintenanceSet) Is Nothing) Then
            Return Me.FillPage(sMaintenanceSet, startRow, maxRows)
        Else
            sMaintenanceSet = New sMaintenanceDataSet
            Me.FillPage(sMaintenanceSet, startRow, maxRows)
            dataSet.Merge(sMaintenanceSet)
            Return 0
        End If
    End Function

    ' With no implicit parameteters
    Public Overridable Function Fill(ByVal dataSet As sMaintenanceDataSet) As Integer Implements IsMaintenanceDataAdapter.Fill
        ' Uses the occurrence id kept in fillDataParameters from an earlier call. If no parameter
        ' exists yet, ArgumentException is thrown.
        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString))
        Else
            Throw New ArgumentException
        End If

        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As sMaintenanceDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IsMaintenanceDataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString), _
                              startRow, maxRows)
        Else
            Throw New ArgumentException
        End If

        Return 0
    End Function
    ' Command object generation with row paging
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' filterString sits between WHERE and the occurrence condition with no separator of its
        ' own. It must therefore be empty or end with a connector such as AND, or the statement
        ' will not parse.
        m_WhereString = " WHERE " + filterString + "  TM1.[MaintenanceOccursID] = @intOccursID"

        ' CODE SELECTING MAIN DATA RECORD SOURCE
        If maxRows >= 0 Then
            ' A first page uses TOP. A later page numbers the rows with ROW_NUMBER and keeps one
            ' window. A negative maxRows applies no limit.
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " + maxRows.ToString + _
                "  TM1.[MaintenanceOccursID], TM1.[MaintenanceID] " + _
                " FROM [eaMaintenance] TM1" + m_WhereString + orderString + ""
            Else
                If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' ROW_NUMBER starts at 1 while startRow counts from 0, so the window runs from
                ' startRow + 1 to startRow + maxRows. Example: startRow 20 and maxRows 10 keep
                ' rows 21 to 30. Row numbering follows orderString; the outer query adds no ORDER
                ' BY.
                scmdbuf = " SELECT * FROM ( SELECT " + _
                    " TM1.[MaintenanceOccursID], TM1.[MaintenanceID], " + _
                    "ROW_NUMBER() OVER  ( " + orderString + " ) AS DK_PAGENUM  " + _
                    " FROM [eaMaintenance] TM1 " + _
                    m_WhereString + " ) AS DK_PAGE WHERE " + _
                    "DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + _
                     (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT TM1.[MaintenanceOccursID], TM1.[MaintenanceID]" + _
                " FROM [eaMaintenance] TM1" + m_WhereString + orderString + " "
        End If

        'Obtain read/write connection (standard data source and transaction management)
        ' Set the command with a SQL command
        cmeaMaintenanceSelect2 = connDefault.GetCommand(scmdbuf, False)

        ' Set the command parameters and error mask (needed for connection override)
        If cmeaMaintenanceSelect2.IDbCommand.Parameters.Count = 0 Then
            cmeaMaintenanceSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter( _
                "@intOccursID", System.Data.DbType.Int32))
        End If

        cmeaMaintenanceSelect2.SetParameter(0, AV8intOccu)

        cmeaMaintenanceSelect2.ErrorMask = cmeaMaintenanceSelect2.ErrorMask Or ErrorMask.NotFound


        'Execute the SQL command and obtain a resultset object
        eaMaintenanceSelect2 = cmeaMaintenanceSelect2.FetchData()

        ' Transfers data from the resultset to the DataSet Tables

        ' This counter takes control on the number of retrieved rows
        Dim I As Integer = 0
        ' Stops after maxRows rows. With maxRows -1 the counter never matches, so every row is
        ' read; with maxRows 0 nothing is loaded.
        While (cmeaMaintenanceSelect2.HasMoreRows) AndAlso I <> maxRows
            ' Load field MaintenanceOccursID 
            m_MaintenanceOccursID = dsDefault.Db.GetInt64(eaMaintenanceSelect2, 0, m__MaintenanceOccursIDIsNull)


            ' Load field MaintenanceID 
            m_MaintenanceID = dsDefault.Db.GetInt64(eaMaintenanceSelect2, 1, m__MaintenanceIDIsNull)


            'Load a new row
            roweaMaintenance = sMaintenanceSet.eaMaintenance.NeweaMaintenanceRow()

            ' When a null flag is set, the row stores DBNull instead of the buffered value. IIf
            ' evaluates both branches, which does no harm here because both are plain values.
            roweaMaintenance("MaintenanceOccursID") = IIf(m__MaintenanceOccursIDIsNull, System.Convert.DBNull, m_MaintenanceOccursID)
            roweaMaintenance("MaintenanceID") = IIf(m__MaintenanceIDIsNull, System.Convert.DBNull, m_MaintenanceID)

            AddRowEamaintenance()

            ' Updates transfer counter and checks if it's needed to get another row 
            I = I + 1
            ' The next Read decides whether another row follows. That result is checked together
            ' with the counter at the top of the loop.
            cmeaMaintenanceSelect2.HasMoreRows = eaMaintenanceSelect2.Read()

        End While

        'Release the resultset directly: no multiple resultset access here
        eaMaintenanceSelect2.Close()
 
        Cleanup()
    End Sub

    ' Release a temporary resource and unbind DataSet form Adapter instance
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    Private Sub AddRowEamaintenance()
        ' AcceptChanges marks the row Unchanged, so loaded rows are not reported as additions by
        ' GetChanges or HasChanges.
        sMaintenanceSet.eaMaintenance.AddeaMaintenanceRow(roweaMaintenance)
        roweaMaintenance.AcceptChanges()
    End Sub
    ' Filter Interface
    Public Property Filter() As String Implements IsMaintenanceDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            ' Cache the original condition to avoid useless translation
            filterCondition = Value
            ' The queries use the translated text, while the getter returns the value as it was
            ' given.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property


    Public Enum Attribute
        MaintenanceOccursID
        MaintenanceID
    End Enum


    ''' <summary>
    ''' Describes one ORDER BY column. OrderAttributeString is looked up from the enum value at
    ''' construction, so later changes to OrderAttributeName do not change the SQL.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute

        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending

            OrderAttributeString = sMaintenanceDataAdapter.attributeNames(OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True

            OrderAttributeString = sMaintenanceDataAdapter.attributeNames(OrderAttributeName)
        End Sub
    End Class

    ' Order Interface
    Private Sub Init_order_Eamaintenance()
        Order = New ArrayList

        Order.Add(New OrderAttribute(Attribute.MaintenanceOccursID, True))
    End Sub
    ''' <summary>
    ''' Indexed by the Attribute enum value (MaintenanceOccursID = 0, MaintenanceID = 1). The
    ''' entries must stay in the same order as the enum.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"TM1.[MaintenanceOccursID]", "TM1.[MaintenanceID]"}

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ' DEFAULT DATASOURCE HANDLE AND DBMS HANDLER
    Dim dsDefault As New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    ' CLASS RESOURCE MANAGER FOR ERROR AND DIALOG MESSAGES
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager

    Dim connDefault As ReadWriteConnection

    Dim cmeaMaintenanceSelect1 As ReadWriteCommand
    Dim eaMaintenanceSelect1 As IDataReader

    Dim cmeaMaintenanceSelect2 As ReadWriteCommand
    Dim eaMaintenanceSelect2 As IDataReader

    ' Command parameters for the main SELECT statement
    Private fillDataParameters As DbParameter()
 
    ' These are the buffer variables we use for data fetching
    Private roweaMaintenance As sMaintenanceDataSet.eaMaintenanceRow
 
    Private AV8intOccu As Integer
    Private scmdbuf As String
    Private m_WhereString As String

    Private m_RecordCount As Integer
    Private sWhereSep As String

    Private m__MaintenanceOccursIDIsNull As Boolean
    '  Main data record source fields...
    Private m_MaintenanceOccursID As Int64

    Private m__MaintenanceIDIsNull As Boolean
    '  Main data record source fields...
    Private m_MaintenanceID As Int64


    ''' <summary>
    ''' The default order is MaintenanceOccursID ascending.
    ''' </summary>
    Public Sub New()
        Init_order_Eamaintenance()
        ' Support variable sorting 
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub ' New()


    ' METHODS PERFORMING OPERATION ON CLASS PRIVATE FIELDS
    Private Sub Initialize()
        ' CLASS RESOURCE MANAGER FOR ERROR AND DIALOG MESSAGES
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())


        AV8intOccu = 0

        scmdbuf = ""
        m_WhereString = ""

        m_RecordCount = 0
        sWhereSep = ""

        m__MaintenanceOccursIDIsNull = False

        m_MaintenanceOccursID = 0


        m__MaintenanceIDIsNull = False

        m_MaintenanceID = 0

        ' Set default transaction object, based on current thread data
        If (Me.Transaction Is Nothing) Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub ' Initialize()


End Class
