' Reads rows from the xDefaults table whose DefaultKey contains a caller-supplied key and copies
' DefaultKey and DefaultValue into the xDefaults table of a vwDefaultsDataSet. It implements
' IDataAdapter for reading only. Each Fill or FillPage call runs in this order: Initialize, get a
' connection from the data store, store the key, rebuild the ORDER BY text from Order, run
' executePrivate, then Cleanup. Fields such as the command text, the key and the current row are
' shared between these steps, so one instance should serve one call at a time. Paging needs a
' separate COUNT query to size the final page.
Imports System.Data.Common
Imports System.Reflection
Imports System.Threading

Imports Deklarit.Data
Imports Deklarit.Utils

Imports ZenlaRix.Configuration
Imports ZenlaRix.DeklaritTransaction

Public Class vwDefaultsDataAdapter
   Implements IDataAdapter, IvwDefaultsDataAdapter

   ''' <summary>
   ''' Used only by the COUNT query, which has no TM1 alias, so it cannot use the aliased condition
   ''' that executePrivate builds.
   ''' </summary>
   Const KeyLikeWhereClause As String = " WHERE [DefaultKey] like '%' + @strKey + '%'"

   ''' <summary>
   ''' Target set for the current fill; executePrivate and AddRowXdefaults add rows to its xDefaults
   ''' table.
   ''' </summary>
   Private vwDefaultsSet As vwDefaultsDataSet = Nothing
   Private daCurrentTransaction As IDbTransaction = Nothing

   'Filters  (provided by Filter command)
   Private filterCondition As String
   ''' <summary>
   ''' Prepended unchanged in front of the key condition in every SELECT; it is set only through the
   ''' Filter property.
   ''' </summary>
   Private filterString As String
   Private filterStringCond As String

   'Order By  (provided by Order command)
   Private orderString As String
   ''' <summary>
   ''' Built beside orderString with every direction flipped; Fill and FillPage rebuild both from
   ''' Order.
   ''' </summary>
   Private reverseOrderString As String
   Private orderArray As ArrayList

   ''' <summary>
   ''' Indexed by the Attribute enum, so the order of the entries must match the enum values
   ''' (DefaultKey = 0, DefaultValue = 1).
   ''' </summary>
   Private Shared attributeNames() As String = { _
     "TM1.[DefaultKey]" _
   ,"TM1.[DefaultValue]" _
    }

    ''' <summary>
    ''' Holds one cached parameter whose Value remembers the last key, so the keyless Fill and
    ''' FillPage overloads can reuse it.
    ''' </summary>
    Private fillDataParameters() As DbParameter

    ''' <summary>
    ''' Order starts as an empty list, so both order strings are empty and queries have no ORDER BY
    ''' until the caller adds entries.
    ''' </summary>
    Public Sub New()
        Init_order_Xdefaults()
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
            Return (orderArray)
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

   ''' <summary>
   ''' Joins the entries with " ORDER BY " before the first and ", " after it. With [DefaultKey asc,
   ''' DefaultValue desc] and AscendingOrder True, the result is " ORDER BY  TM1.[DefaultKey],
   ''' TM1.[DefaultValue] DESC". With False, every direction is flipped. An empty list gives "".
   ''' </summary>
   Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderStr As String
        Dim wordSep As String
        Dim OrderElement As OrderAttribute

        orderStr = ""
        wordSep = ""

        If (ListOrder.Count > 0) Then
            wordSep = " ORDER BY "
        End If

        ' Loop through array
        For Each OrderElement In ListOrder
            ' An entry whose direction equals the requested one keeps the default ascending sort;
            ' any other entry gets DESC.
            If OrderElement.OrderAttributeAscending = AscendingOrder Then
                orderStr = orderStr + wordSep + " " + OrderElement.OrderAttributeString
            Else
                orderStr = orderStr + wordSep + " " + OrderElement.OrderAttributeString + " DESC"
            End If
            wordSep = ", "
        Next
        Return orderStr
    End Function


    'Command implementations

    'Settings for commands:
    
   Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            ' The getter always returns Passthrough, and assignments have no effect.
            Return MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)

        End Set
    End Property

   Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            ' The getter always returns Ignore, whatever is assigned.
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)

        End Set
    End Property

   Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on each call, so mappings added to it are not
            ' kept.
            Return (New DataTableMappingCollection)
        End Get
    End Property

   Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements IDataAdapter.FillSchema

      ' Returns the tables already in the data set without reading any schema; schemaType has no
      ' effect.
      Dim schemas(dataSet.Tables.Count - 1) As DataTable
      dataSet.Tables.CopyTo(schemas, 0)
      Return schemas

    End Function

    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        ' Rows are never written back; every call throws.
        Throw New InvalidOperationException
    End Function

    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

        ' Created once through the SqlClient provider factory and then cached; later calls return
        ' the same array and the same parameter object.
        If fillDataParameters Is Nothing Then
            Dim dbfactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim v8strKey As DbParameter = dbfactory.CreateParameter
            v8strKey.ParameterName = ("strKey")
            v8strKey.DbType = DbType.String
            fillDataParameters = New DbParameter() {v8strKey}
        End If

        Return (fillDataParameters)
    End Function

      ''' <summary>
      ''' Makes sure the cached parameter exists, then stores the key in it so a later keyless
      ''' Fill(dataSet) repeats the same search.
      ''' </summary>
      Private Sub SetFillParameters(ByVal strKey As String)
    If fillDataParameters Is Nothing Then
        GetFillParameters()
    End If       
    fillDataParameters(0).Value = strKey
End Sub


    Public Overridable Function Fill(ByVal dataSet As ZenlaRix.vwDefaultsDataSet, ByVal strKey As String) As Integer Implements IvwDefaultsDataAdapter.Fill

        ' Must run first, because it clears AV8strKey and the other working fields that are set
        ' below.
        Initialize()

        'in case we re-use the commands, it will avoid re-parsing
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwDefaultsSet = dataSet

        SetFillParameters(strKey)

        ' executePrivate and its paging count read the key from this field, not from a parameter.
        Me.AV8strKey = strKey

        'in case the order is changed, the new order will be applied
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
		
        Try
            ' Start row 0 with maxRows -1 means no paging, so every matching row is copied.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try

        ' Always returns 0, not the number of rows added.
        Return (0)

    End Function

    Public Overridable Function FillPage(ByVal dataSet As ZenlaRix.vwDefaultsDataSet, ByVal strKey As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwDefaultsDataAdapter.FillPage

        Initialize()

        'in case we re-use the commands, it will avoid re-parsing
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwDefaultsSet = dataSet
        SetFillParameters(strKey)

        Me.AV8strKey = strKey

        'in case the order is changed, the new order will be applied
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        Try
            ' Cleanup runs in Finally even when executePrivate exits early or throws.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return (0)

    End Function


    Public Overridable Function GetRecordCount(ByVal strKey As String) As Integer Implements IvwDefaultsDataAdapter.GetRecordCount

        Try

      ' Stores the key for later keyless fills even though the count itself passes the key
      ' directly.
      SetFillParameters(strKey)
      
            Return GetInternalRecordCount(strKey)

        Finally
            Cleanup()
        End Try

    End Function

    Private Function GetInternalRecordCount(ByVal strKey As String) As Integer

        'in case we re-use the commands, it will avoid re-parsing
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        ' The count applies only the key pattern; the Filter string and ordering are not part of
        ' this query.
        scmdbuf = "SELECT COUNT(*) FROM [xDefaults]" + KeyLikeWhereClause + "  "
        
        cmxDefaultsSelect1 = connDefault.GetCommand(scmdbuf, False)

        If cmxDefaultsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmxDefaultsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strKey", DbType.String, 50))
        End If
        ' The key is right-trimmed and then padded to 50 characters with "%". For example, "tax  "
        ' becomes "tax" followed by 47 "%" signs, which still matches inside '%' + @strKey + '%'.
        lV8strKey = StringUtil.PadRight(StringUtil.RTrim(strKey), 50, "%")
        cmxDefaultsSelect1.SetParameter(0, lV8strKey)

        cmxDefaultsSelect1.ErrorMask = cmxDefaultsSelect1.ErrorMask Or _
            Deklarit.Data.ErrorMask.NotFound


        xDefaultsSelect1 = cmxDefaultsSelect1.FetchData()

        ' A NULL count is treated as 0.
        If xDefaultsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = xDefaultsSelect1.GetInt32(0)
        End If

        xDefaultsSelect1.Close()

        Return (m_RecordCount)

    End Function

    'Non strongly typed implementations
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, IvwDefaultsDataAdapter.Fill
        ' A typed set is filled directly. Any other DataSet gets a new typed set, which is filled
        ' and then merged into it.
        Me.vwDefaultsSet = TryCast(dataSet, vwDefaultsDataSet)
        If Not (Me.vwDefaultsSet Is Nothing) Then
            ' Resolves to the typed overload without a key, which reuses the key stored by an
            ' earlier call.
            Return (Fill(vwDefaultsSet))
        Else
            Me.vwDefaultsSet = New vwDefaultsDataSet
            Fill(Me.vwDefaultsSet)
            dataSet.Merge(Me.vwDefaultsSet)
            Return (0)
        End If

    End Function

    'Command implementations
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwDefaultsDataAdapter.FillPage
        Me.vwDefaultsSet = TryCast(dataSet, vwDefaultsDataSet)
        If Not (Me.vwDefaultsSet Is Nothing) Then
            Return (FillPage(vwDefaultsSet, startRow, maxRows))
        Else
            Me.vwDefaultsSet = New vwDefaultsDataSet
            FillPage(Me.vwDefaultsSet, startRow, maxRows)
            dataSet.Merge(Me.vwDefaultsSet)
            Return (0)
        End If

    End Function

    Public Overridable Function Fill(ByVal dataSet As vwDefaultsDataSet) As Integer Implements IvwDefaultsDataAdapter.Fill

        ' Needs fillDataParameters to exist with a Value set, through an earlier keyed call or
        ' through GetFillParameters; otherwise it throws ArgumentException.
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, fillDataParameters(0).Value.ToString)
        Else
            Throw New ArgumentException
        End If
        Return (0)
    End Function

    Public Overridable Function FillPage(ByVal dataSet As vwDefaultsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwDefaultsDataAdapter.FillPage

        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, fillDataParameters(0).Value.ToString, startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return (0)
    End Function


    'Data Store
   Dim dsDefault As New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, TransactionSlotName)

    'Data Members
   Dim AV8strKey As String
   Dim scmdbuf As String
   Dim m_WhereString As String
   Dim lV8strKey As String
   Dim connDefault As Deklarit.Data.ReadWriteConnection

   Dim m_RecordCount As Integer
   Dim cmxDefaultsSelect1 As Deklarit.Data.ReadWriteCommand
   Dim xDefaultsSelect1 As IDataReader

   'Resource manager for resource strings
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager

   Dim m_TopRowCount As Integer
   Dim m__DefaultKeyIsNull As Boolean
   Dim m_DefaultKey As String
   Dim m__DefaultValueIsNull As Boolean
   Dim m_DefaultValue As String

    ''' <summary>
    ''' Builds one of three SELECTs: all rows (maxRows &lt; 0), the first page with TOP (startRow
    ''' 0), or a later page that skips the first startRow IDs with NOT IN. It then copies the rows
    ''' into vwDefaultsSet.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Execute the command

        m_WhereString = " WHERE " + filterString + "  TM1.[DefaultKey] like '%' + @strKey + '%'"

        ' A negative maxRows turns paging off.
        If Not (maxRows < 0) Then

            If startRow = 0 Then
                scmdbuf = "SELECT TOP " + maxRows.ToString + "  TM1.[DefaultID], TM1.[DefaultKey], TM1.[DefaultValue] FROM [xDefaults] TM1" + m_WhereString + orderString
            Else
               ' m_WhereString is set just above and always starts with " WHERE ", so this test
               ' takes the AND branch.
               If (m_WhereString.TrimEnd(" ".ToCharArray) = "".TrimEnd(" ".ToCharArray)) Then
                  sWhereSep = " WHERE "
               Else
                  sWhereSep = " AND "
               End If
                    
                Dim rowCount As Integer
                rowCount = GetInternalRecordCount(AV8strKey)
                ' Caps the page at the rows that are left. For example, with rowCount 25, startRow
                ' 20 and maxRows 10, 25 < 30 but 25 >= 20, which gives 5. With startRow 30 the
                ' result is 0.
                m_TopRowCount = IIf(rowCount >= (startRow + maxRows), (maxRows), (IIf(rowCount >= startRow, rowCount - startRow, 0)))
                If m_TopRowCount = 0 Then
                    ' An empty page returns without querying; the caller's Finally still runs
                    ' Cleanup.
                    Exit Sub
                End If

                ' The inner subquery takes the first startRow IDs in the requested order. The
                ' middle subquery takes the next maxRows IDs outside that set. The outer SELECT
                ' sorts them again. For startRow 20 and maxRows 10 this returns rows 21 to 30.
                scmdbuf = "SELECT TM1.[DefaultID], TM1.[DefaultKey], TM1.[DefaultValue] FROM [xDefaults] TM1 WHERE TM1.[DefaultID] IN ( SELECT TOP " + maxRows.ToString + " TM1.[DefaultID] " + " FROM [xDefaults] TM1" + m_WhereString + sWhereSep + "TM1.[DefaultID] NOT IN ( SELECT TOP " + startRow.ToString + " TM1.[DefaultID] " + " FROM [xDefaults] TM1" + m_WhereString + orderString + ")" + orderString + ")" + orderString

            End If
        Else

            scmdbuf = "SELECT TM1.[DefaultID], TM1.[DefaultKey], TM1.[DefaultValue] FROM [xDefaults] TM1" + m_WhereString + orderString + " "

        End If


        cmxDefaultsSelect2 = connDefault.GetCommand(scmdbuf, False)

        If cmxDefaultsSelect2.IDbCommand.Parameters.Count = 0 Then
            ' The parameter is added only when the command has none yet, so a command reused by
            ' the connection does not get a second one.
            cmxDefaultsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strKey", DbType.String, 50))
        End If
        lV8strKey = StringUtil.PadRight(StringUtil.RTrim(AV8strKey), 50, "%")
        cmxDefaultsSelect2.SetParameter(0, lV8strKey)

        cmxDefaultsSelect2.ErrorMask = cmxDefaultsSelect2.ErrorMask Or _
            Deklarit.Data.ErrorMask.NotFound


        xDefaultsSelect2 = cmxDefaultsSelect2.FetchData()
        Dim iCountxDefaultsSelect2 As Integer = 0
        ' With maxRows -1 the counter never equals maxRows, so the loop runs until the reader has
        ' no more rows.
        While (cmxDefaultsSelect2.HasMoreRows AndAlso iCountxDefaultsSelect2 <> maxRows)
            ' Ordinal 0 (DefaultID) is used only for paging; only ordinals 1 and 2 are copied into
            ' the row.
            m_DefaultKey = dsDefault.Db.GetString(xDefaultsSelect2, 1, m__DefaultKeyIsNull)
            m_DefaultValue = dsDefault.Db.GetString(xDefaultsSelect2, 2, m__DefaultValueIsNull)

            rowxDefaults = vwDefaultsSet.xDefaults.NewxDefaultsRow()

            ' The null flags returned by GetString decide whether the column gets DBNull or the
            ' string.
            rowxDefaults("DefaultKey") = IIf(m__DefaultKeyIsNull, DBNull.Value, m_DefaultKey)
            rowxDefaults("DefaultValue") = IIf(m__DefaultValueIsNull, DBNull.Value, m_DefaultValue)
            AddRowXdefaults()


            iCountxDefaultsSelect2 += 1
            cmxDefaultsSelect2.HasMoreRows = xDefaultsSelect2.Read()
        End While

        xDefaultsSelect2.Close()
        ' Disposes the data store right after the read; Fill and FillPage call Cleanup again in
        ' their Finally blocks.
        Cleanup()

    End Sub

   Protected Sub Cleanup()

      dsDefault.Dispose()

   End Sub

   Private Sub AddRowXdefaults()

        ' AcceptChanges marks each added row as Unchanged, so the filled set holds no pending
        ' inserts.
        vwDefaultsSet.xDefaults.AddxDefaultsRow(rowxDefaults)

        rowxDefaults.AcceptChanges()

    End Sub

    'declare a private row for vwDefaults
    Dim rowxDefaults As vwDefaultsDataSet.xDefaultsRow

    Dim xDefaultsSelect2 As IDataReader
    Dim cmxDefaultsSelect2 As Deklarit.Data.ReadWriteCommand
    Dim sWhereSep As String


    'Strongly typed methods for the Filter command
    Public Property Filter() As String Implements IvwDefaultsDataAdapter.Filter
        Get
            Return (filterCondition)
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The raw condition is kept for the getter, and the query uses the string that
            ' QueryHelper produces from it.
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Public Enum Attribute
        DefaultKey = 0
        DefaultValue = 1
    End Enum

    ''' <summary>
    ''' Ordering entry for one column; its SQL text is looked up from attributeNames when it is
    ''' constructed.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' The one-argument constructor defaults to ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    Private Sub Init_order_Xdefaults()
        Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return (attributeNames(attribute))
    End Function

    ''' <summary>
    ''' Resets every working field before a fill and picks up resource managers. If no transaction
    ''' has been assigned, it takes the one stored in the thread's named slot.
    ''' </summary>
    Private Sub Initialize()

        'Initialize objects

        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

      'Set memebers to initial values
    
      AV8strKey = ""
      scmdbuf = ""
      m_WhereString = ""
      lV8strKey = ""
      m_RecordCount = 0
      sWhereSep = ""
      m_TopRowCount = 0
      m__DefaultKeyIsNull = False
      m_DefaultKey = ""
      m__DefaultValueIsNull = False
      m_DefaultValue = ""
      
      If (Transaction Is Nothing) Then
         ' The thread slot value can be Nothing, in which case the connection is opened without a
         ' transaction.
         Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
      End If

    End Sub ' Initialize

End Class
