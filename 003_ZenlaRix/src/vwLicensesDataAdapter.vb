Option Strict Off
Option Explicit On 

Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Security
Imports Deklarit.Service
Imports Deklarit.Utils
Imports System.Math

''' <summary>
''' Lists xLicenses rows whose key and value contain the given text. It fills a vwLicensesDataSet
''' whole or one page at a time, and counts the matches. It reads only; Update always throws.
''' </summary>
Public Class vwLicensesDataAdapter
   Implements System.Data.IDataAdapter, IvwLicensesDataAdapter

 
   '+---------------------------------------------------------------------------+
   '+ Class private members                                                     +
   '+---------------------------------------------------------------------------+
   
   Private vwLicensesSet      As vwLicensesDataSet
   Private daCurrentTransaction      As IDbTransaction
   Private filterCondition    As String
   Private filterString       As String
   Private filterStringCond   As String


   Private orderString        As String
   Private reverseOrderString As String
   Private orderArray         As ArrayList
   Private fillDataParameters() As DbParameter
   Private rowxLicenses  As vwLicensesDataSet.xLicensesRow
   Private m_RecordCount    As Integer
   Private m_TopRowCount    As Integer
   Private scmdbuf          As String
   Private m_WhereString    As String
   Private sWhereSep        As String
   Private m__LicenseKeyIsNull As Boolean
   Private m__LicenseValueIsNull As Boolean
   Private AV8strKey As String
   Private AV9strValu As String
   Private lV8strKey  As String
   Private lV9strValu As String
   Private m_LicenseKey As String
   Private m_LicenseValue As String
   Private dsDefault          As DataStore
   Private m_ResourceManager  As System.Resources.ResourceManager
   Private resourceManagerTables    As System.Resources.ResourceManager
   Private connDefault        As ReadWriteConnection
   Private cmxLicensesSelect1   As ReadWriteCommand
   Private xLicensesSelect1   As IDataReader
   Private cmxLicensesSelect2   As ReadWriteCommand
   Private xLicensesSelect2   As IDataReader
 
   '+---------------------------------------------------------------------------+
   '+ Class attributes                                                          +
   '+---------------------------------------------------------------------------+


   Public Enum Attribute
      LicenseKey
      LicenseValue
   End Enum

   ''' <summary>
   ''' Indexed by the Attribute enum, so the entries must stay in the same order as the enum
   ''' members.
   ''' </summary>
   Private Shared attributeNames() As String = New String() _
               { _
                "TM1.[LicenseKey]" _
                , "TM1.[LicenseValue]" _
               }


   Public Class OrderAttribute
      Public OrderAttributeName      As vwLicensesDataAdapter.Attribute
      Public OrderAttributeAscending As Boolean
      Public OrderAttributeString    As String


      Public Sub New(ByVal orderAttributeName As vwLicensesDataAdapter.Attribute _
                    , ByVal orderAttributeAscending As Boolean)

         Me.OrderAttributeName      = orderAttributeName
         Me.OrderAttributeAscending = orderAttributeAscending
         Me.OrderAttributeString    = vwLicensesDataAdapter.attributeNames(Me.OrderAttributeName)
      End Sub


      Public Sub New(ByVal orderAttributeName As vwLicensesDataAdapter.Attribute)

         Me.OrderAttributeName      = orderAttributeName
         Me.OrderAttributeAscending = True
         Me.OrderAttributeString    = vwLicensesDataAdapter.attributeNames(Me.OrderAttributeName)
      End Sub
   End Class

   '+---------------------------------------------------------------------------+
   '+ Class constructor
   '+---------------------------------------------------------------------------+
 
   Public Sub New()

      ' The DataStore this adapter uses for the next call. Cleanup disposes it at the end of each
      ' Fill, FillPage and GetRecordCount and creates a fresh one.
      dsDefault          = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

      ' if list-order is fixed, init list order for this data object
      ' remove code when list order is changing dynamically
      '
      Init_order_Xlicenses()
      ' Order starts empty here, so both strings are "" and queries carry no ORDER BY until Order
      ' is filled.
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)
   End Sub

#Region "IDataAdapter Properties"

   Public Property Transaction As IDbTransaction
      Get
         Transaction = daCurrentTransaction
      End Get
      Set
         daCurrentTransaction = value
      End Set
   End Property


   Public Property Order() As ArrayList
      Get
         Order = orderArray
      End Get

      Set(ByVal Value As ArrayList)
         orderArray = Value
      End Set
   End Property


   ''' <summary>
   ''' Returns "" for an empty list. Example: [LicenseKey ascending, LicenseValue descending] with
   ''' AscendingOrder True gives " ORDER BY  TM1.[LicenseKey],  TM1.[LicenseValue] DESC". With False
   ''' it gives " ORDER BY  TM1.[LicenseKey] DESC,  TM1.[LicenseValue]".
   ''' </summary>
   Public Shared Function GetOrderString(ByVal ListOrder As ArrayList _
                                         , ByVal AscendingOrder As Boolean) As String
      Dim orderString As String = ""
      Dim separator   As String = ""
      ' If the ListOrder is not empty the starting separator for the Order by
      ' command must be added
      '
      If (ListOrder.Count > 0)
         separator = " ORDER BY "
      End If
      ' for each attribute in the list order we add its name to the
      ' order by command.
      ' if the attribute is in the ascending we just add it in the string
      ' if the attribute is in the descending list we must add "DESC" after the
      ' attribute name.
      ' at the end if we add the attribute add a comma to separate visually
      ' the command

      Dim orderItem As OrderAttribute
      For Each orderItem in ListOrder
         ' DESC is added when the item's direction differs from the one requested, so passing
         ' False flips every column.
         If (orderItem.OrderAttributeAscending = AscendingOrder) Then
            orderString = orderString + separator + " " + _
                          orderItem.OrderAttributeString
         Else
            orderString = orderString + separator + " " + _
                          orderItem.OrderAttributeString + " DESC" 
         End If
         separator = ", "
      Next
      
      Return orderString
   End Function

   Public Property MissingMappingAction As MissingMappingAction Implements IDataAdapter.MissingMappingAction
      Get
         ' Fixed value; the setter ignores whatever is assigned.
         Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set
         ' Do nothing
      End Set
   End Property


   Public Property MissingSchemaAction As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
      Get
         Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set
         ' Do nothing
      End Set
   End Property


   Public ReadOnly Property TableMappings As ITableMappingCollection Implements IDataAdapter.TableMappings
      Get
         ' A new, empty collection on every read, so mappings added to it are not kept.
         Return New DataTableMappingCollection()
      End Get
   End Property


#End Region

#Region "IDataAdapter Methods"

   Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As System.Data.DataTable() Implements IDataAdapter.FillSchema

      ' DeKlarit data layer will not implement the functionalitites
      ' supporting the schema extraction from the database.
      '

      ' Create a DataTable array to pass the table parameter
      '
      Dim clone As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}

      ' Copy the parameter for the upper layer
      '

      dataSet.Tables.CopyTo(clone, 0)

      '
      ' Return an array of tables as required 
      ' by the interface but that remain empty
      '
      Return clone

   End Function

   ''' <summary>
   ''' Always throws InvalidOperationException; this adapter never writes back to the table.
   ''' </summary>
   Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Update
      ' The GeneXus data layer will not implement a data adapter update
      ' inside the GeneXus generated code

      ' The View update side will enforce the update into the
      ' corresponding database tables using a standard resource
      ' based language agnostic mechanism that will ease
      ' a multi language app transition

      Throw New InvalidOperationException()
   End Function

   '+---------------------------------------------------------------------------+
   '+ Parameters Manipulation & Population (as used by System.Data.Common.DbDataAdapter)
   '+---------------------------------------------------------------------------+

   Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters

      ' Created once and then reused, in the order strKey, strValue, which Fill(DataSet) and
      ' FillPage rely on.
      If fillDataParameters Is Nothing
         Dim dataFactory as DbProviderFactory = DbProviderFactories.GetFactory(
            "System.Data.SqlClient")

         Dim strKeyParameter As DbParameter = dataFactory.CreateParameter()
         strKeyParameter.ParameterName = "strKey"
         strKeyParameter.DbType = DbType.String     

         Dim strValueParameter As DbParameter = dataFactory.CreateParameter()
         strValueParameter.ParameterName = "strValue"
         strValueParameter.DbType = DbType.String     

         fillDataParameters = New DbParameter() {strKeyParameter, strValueParameter}   

      End If

      Return fillDataParameters
   End Function

   Private Sub SetFillParameters(strKey As String, strValue As String)
      ' The array is created on the first call; every call stores the given values in it.
      If fillDataParameters Is Nothing then
         GetFillParameters()
      End If
      fillDataParameters(0).Value = strKey
      fillDataParameters(1).Value = strValue
   End Sub

	
#End Region

#Region "IvwLicensesDataAdapter Methods"

   ''' <summary>
   ''' Always returns 0, not the number of rows added.
   ''' </summary>
   Public Overridable Function Fill(ByVal dataSet As vwLicensesDataSet, strKey As String, strValue As String) As Integer Implements IvwLicensesDataAdapter.Fill
      ' Calls the custom internal method 'Initialize',
      ' defined in Metadata as "call sub 'Initialize'"

      Initialize()

      connDefault    = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      vwLicensesSet  = dataSet

      ' Sets the parameters of the data adapter command
      ' before executing the query
      '
      SetFillParameters(strKey, strValue)

      '
      ' Insert Block Occurrence
      AV8strKey = strKey
      AV9strValu = strValue
      ' forces a rebuild of the order string when execute is called
      ' vwLicensesDataAdapter. necessary to force the rebuild of the
      ' order string when executing again.
      '
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)
      Try
         ' A negative maxRows means no TOP and no row limit.
         executePrivate(0, -1)
      Finally
         ' Runs even when the query fails, so the DataStore is disposed either way.
         Cleanup()
      End Try
      Return 0
   End Function

   ''' <summary>
   ''' startRow is the number of matching rows to skip, 0 for the first page. A negative maxRows
   ''' returns every row after the start.
   ''' </summary>
   Public Overridable Function FillPage(ByVal dataSet as vwLicensesDataSet, strKey As String, strValue As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwLicensesDataAdapter.FillPage
      ' Calls the custom internal method 'Initialize',
      ' defined in Metadata as "call sub 'Initialize'"

      Initialize()

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      vwLicensesSet = dataSet
      
      ' Sets the parameters of the data adapter command
      ' before executing the query
      '
      SetFillParameters(strKey, strValue)

      '
      ' Insert Block Occurrence
      AV8strKey = strKey
      AV9strValu = strValue
      ' forces a rebuild of the order string when execute is called
      ' vwLicensesDataAdapter. necessary to force the rebuild of the
      ' order string when executing again.
      '
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)
      Try
         executePrivate(startRow, maxRows)
      Finally
         Cleanup()
      End Try
      Return 0
   End Function

   Public Overridable Function GetRecordCount(strKey As String, strValue As String) As Integer Implements IvwLicensesDataAdapter.GetRecordCount

      Try
         ' Sets the parameters of the data adapter command
         ' before executing the query
         '
         SetFillParameters(strKey, strValue)
         ' Cleanup in the Finally disposes the DataStore after counting, even if the count fails.
         Return GetInternalRecordCount(strKey, strValue)

      Finally
         Cleanup()
      End Try
   End Function

   Private Function GetInternalRecordCount(strKey As String, strValue As String) As Integer
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      ' This count uses only the key/value patterns. The Filter text is not part of it, and it has
      ' no TM1 alias.
      Dim GX_WhereString As String = " WHERE ([LicenseKey] like '%' + @strKey + '%') AND ([LicenseValue] like '%' + @strValue + '%')"
      scmdbuf = "SELECT COUNT(*) FROM [xLicenses]" + GX_WhereString + "  "
      cmxLicensesSelect1 = connDefault.GetCommand(scmdbuf, false)
      If cmxLicensesSelect1.IDbCommand.Parameters.Count = 0 Then
         ' Parameters are added only when the command has none; a command that already carries
         ' them just gets new values below.
         cmxLicensesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strKey", DbType.String, 50))
         cmxLicensesSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strValue", DbType.String, 50))
      End if
      ' Example: "ab " is trimmed to "ab", then padded with 48 "%" to the 50-character parameter
      ' size. The extra wildcards do not change what matches. An empty string becomes fifty "%"
      ' and matches any non-null value. Rows with NULL in the column never match LIKE.
      lV8strKey = StringUtil.PadRight(StringUtil.RTrim(strKey),50,"%")
      lV9strValu = StringUtil.PadRight(StringUtil.RTrim(strValue),50,"%")
      cmxLicensesSelect1.SetParameter(0, lV8strKey)
      cmxLicensesSelect1.SetParameter(1, lV9strValu)
      cmxLicensesSelect1.ErrorMask = cmxLicensesSelect1.ErrorMask Or ErrorMask.NotFound
      xLicensesSelect1 = cmxLicensesSelect1.FetchData()
        
      ' COUNT(*) never yields NULL, but the check maps a NULL result to 0.
      If xLicensesSelect1.IsDBNull(0) Then
        m_RecordCount = 0
        Else
        m_RecordCount = xLicensesSelect1.GetInt32(0)
      End If
      xLicensesSelect1.Close()
      Return m_RecordCount
   End Function

   Public Overridable Function Fill(dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IvwLicensesDataAdapter.Fill
      ' A typed set is filled directly. Any other DataSet gets a new typed set that is filled and
      ' then merged into it.
      Me.vwLicensesSet = TryCast(dataSet, vwLicensesDataSet)

      If Not (Me.vwLicensesSet Is Nothing) Then
         Return Fill(Me.vwLicensesSet)
      Else
         Me.vwLicensesSet = New vwLicensesDataSet()
         Fill(Me.vwLicensesSet)
         dataSet.Merge(Me.vwLicensesSet)
         Return 0
      End If
   End Function

   Public Overridable Function FillPage(dataSet As DataSet, startRow As Integer, maxRows As Integer) As Integer Implements IvwLicensesDataAdapter.FillPage
      Me.vwLicensesSet = TryCast(dataSet, vwLicensesDataSet)

      If Not (Me.vwLicensesSet Is Nothing) Then
         Return FillPage(Me.vwLicensesSet, startRow, maxRows)
      Else
         Me.vwLicensesSet = New vwLicensesDataSet()
         FillPage(Me.vwLicensesSet, startRow, maxRows)
         dataSet.Merge(Me.vwLicensesSet)
         Return 0
      End If
   End Function

   '+---------------------------------------------------------------------------+
   '+ Parameters Manipulation & Population (as used by vwLicensesDataSet)
   '+---------------------------------------------------------------------------+

   Public Overridable Function Fill(dataSet As vwLicensesDataSet) As Integer Implements IvwLicensesDataAdapter.Fill
      ' Reuses the values kept from the latest parameterized fill. Throws ArgumentException if no
      ' parameters exist yet.
      If Not (Me.fillDataParameters Is Nothing) Then
         Fill(dataSet, Me.fillDataParameters(0).Value.ToString(),Me.fillDataParameters(1).Value.ToString())
      Else
        Throw New ArgumentException()
      End If

      Return 0
   End Function

   Public Overridable Function FillPage(dataSet As vwLicensesDataSet, startRow As Integer, maxRows As Integer) As Integer Implements IvwLicensesDataAdapter.FillPage
      If Not (Me.fillDataParameters Is Nothing) Then
         FillPage(dataSet, Me.fillDataParameters(0).Value.ToString(),  Me.fillDataParameters(1).Value.ToString(), startRow, maxRows)
      Else
        Throw New ArgumentException()
      End If

      Return 0
   End Function

#End Region

#Region "Code for Generating Update DML"

   Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim recordsInBlock As Integer

      ' When no Filter has been set, filterString is Nothing and joins as an empty string.
      m_WhereString = " WHERE " + filterString + "  (TM1.[LicenseKey] like '%' + @strKey + '%') AND (TM1.[LicenseValue] like '%' + @strValue + '%')"


      '
      ' Insert Block Occurrence
      '

      If (maxRows >= 0) Then
         ' Example: startRow 0 and maxRows 10 gives TOP 10; maxRows 0 gives TOP 0, which returns
         ' no rows.
         If startRow = 0 Then  'First call e.g. page 1
            scmdbuf = "SELECT TOP " + maxRows.ToString + "  TM1.[LicenseKey], TM1.[LicenseValue] FROM [xLicenses] TM1" + m_WhereString + orderString + ""

         Else  ' next calls e.g. page 2,3........

            ' m_WhereString always starts with " WHERE ", so this comparison never matches and
            ' sWhereSep is always " AND ".
            If String.Compare(m_WhereString.TrimEnd(" "),"".TrimEnd(" "))=0
            sWhereSep= " WHERE "
            Else
               sWhereSep= " AND "
            End if

            recordsInBlock = GetInternalRecordCount(AV8strKey, AV9strValu)
            ' Example with 25 matches: startRow 20 and maxRows 10 gives 5; startRow 10 gives 10;
            ' startRow 30 gives 0.
            m_TopRowCount = CType(IIf(recordsInBlock >= (startRow + maxRows), maxRows,IIf(recordsInBlock >= startRow, recordsInBlock - startRow,0)),Integer)
            If m_TopRowCount = 0
                     ' A page past the end adds no rows and skips the query. The caller's Finally
                     ' still runs Cleanup.
                     GoTo ENDPGEXECUTE
            End If

               ' The inner query takes the first startRow keys, the middle one the next maxRows
               ' keys, and the outer one reloads those rows in order. Rows are matched only by
               ' LicenseKey, so a page is exact only when keys are unique. With an empty Order,
               ' which keys fall on a page is not defined.
               scmdbuf = "SELECT TM1.[LicenseKey], TM1.[LicenseValue] FROM [xLicenses] TM1 WHERE TM1.[LicenseKey] IN ( SELECT TOP " + maxRows.ToString _
                       + " TM1.[LicenseKey] " _
                       + " FROM [xLicenses] TM1" +  m_WhereString + sWhereSep + "TM1.[LicenseKey] NOT IN ( SELECT TOP " _
                       + startRow.ToString + " TM1.[LicenseKey] " + " FROM [xLicenses] TM1" + m_WhereString + orderString + ")" + orderString + ")" + orderString + ""


         End If

      Else  ' regular execution
         scmdbuf = "SELECT TM1.[LicenseKey], TM1.[LicenseValue] FROM [xLicenses] TM1" + m_WhereString + orderString + " "

      End If

      cmxLicensesSelect2 = connDefault.GetCommand(scmdbuf, false)

      If cmxLicensesSelect2.IDbCommand.Parameters.Count = 0 Then
        cmxLicensesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strKey", DbType.String, 50))
        cmxLicensesSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strValue", DbType.String, 50))
      End If

      lV8strKey = StringUtil.PadRight(StringUtil.RTrim(AV8strKey),50,"%")
      lV9strValu = StringUtil.PadRight(StringUtil.RTrim(AV9strValu),50,"%")
      cmxLicensesSelect2.SetParameter(0, lV8strKey)
      cmxLicensesSelect2.SetParameter(1, lV9strValu)
      cmxLicensesSelect2.ErrorMask = cmxLicensesSelect2.ErrorMask Or ErrorMask.NotFound

      xLicensesSelect2 = cmxLicensesSelect2.FetchData()

      recordsInBlock = 0

      While (cmxLicensesSelect2.HasMoreRows)

         ' Stops once maxRows rows are added. A negative maxRows never equals the count, so every
         ' row is read.
         If (maxRows <> recordsInBlock)
            m_LicenseKey = dsDefault.Db.GetString(xLicensesSelect2, 0, m__LicenseKeyIsNull)
            m_LicenseValue = dsDefault.Db.GetString(xLicensesSelect2, 1, m__LicenseValueIsNull)

            Me.rowxLicenses = vwLicensesSet.xLicenses.NewxLicensesRow()
            ' A NULL column is stored as DBNull, not as the empty string returned with the flag.
            Me.rowxLicenses.Item("LicenseKey") = IIf(m__LicenseKeyIsNull, Convert.DBNull, m_LicenseKey)
            Me.rowxLicenses.Item("LicenseValue") = IIf(m__LicenseValueIsNull, Convert.DBNull, m_LicenseValue)
            AddRowXlicenses()

            recordsInBlock = recordsInBlock + 1
            cmxLicensesSelect2.HasMoreRows = xLicensesSelect2.Read()
         else 
            Exit While
         end if
      End While


      xLicensesSelect2.Close()
      Cleanup()

ENDPGEXECUTE:

   End Sub

   ' Protected Methods

   Protected Sub Cleanup()
      dsDefault.Dispose()
      dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
   End Sub

#End Region

   ''' <summary>
   ''' AcceptChanges leaves each added row Unchanged rather than Added, so the set shows no pending
   ''' inserts.
   ''' </summary>
   Private Sub AddRowXlicenses()
      vwLicensesSet.xLicenses.AddxLicensesRow(rowxLicenses)
      rowxLicenses.AcceptChanges()
   End Sub

#Region "FilterString"

   Public Property Filter() As String Implements IvwLicensesDataAdapter.Filter
      Get
         Filter = Me.filterCondition
      End Get
      Set
         filterCondition = Value
         ' The processed filter text is placed in front of the key/value conditions in the WHERE
         ' clause of the row queries.
         Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
      End Set
   End Property


#End Region

#Region "init_order"

   Private Sub Init_order_Xlicenses()

      Order = New ArrayList()
   End Sub

#End Region

#Region "GetAttributeName"

   Public Shared Function GetAttributeName(attribute As vwLicensesDataAdapter.Attribute) As String
      ' Throws IndexOutOfRangeException for a value outside the Attribute enum.
      Return attributeNames(attribute)
   End Function

#End Region

#Region "Initialize"


   ''' <summary>
   ''' Resets the per-call state, so nothing carries over from an earlier Fill except the fill
   ''' parameters and Order.
   ''' </summary>
   Private Sub Initialize()
      m_ResourceManager     = ResourceManager.Instance
      resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

      AV8strKey = ""
      AV9strValu = ""
      scmdbuf = ""
      m_WhereString = ""
      lV8strKey = ""
      lV9strValu = ""
      m_RecordCount = 0
      sWhereSep = ""
      m_TopRowCount = 0
      m__LicenseKeyIsNull = False
      m_LicenseKey = ""
      m__LicenseValueIsNull = False
      m_LicenseValue = ""


      ' When no transaction has been assigned, the one in the thread's named data slot is used.
      ' Once set, later calls keep it.
      If Me.Transaction Is Nothing Then
         Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If
   End Sub

#End Region

End Class
