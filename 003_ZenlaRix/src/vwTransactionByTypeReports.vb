' Reads eaTransaction rows joined to xUsers on UserID, limited to one TransactionTypeID and one
' AssetID, in two ways: vwTransactionByTypeDataReader returns a live IDataReader, and
' vwTransactionByTypeDataAdapter loads rows into the eaTransaction table of a
' vwTransactionByTypeDataSet, whole or as a page, and can count matching rows. Both build the
' WHERE clause by placing the text from the Filter property in front of the two fixed conditions,
' and build ORDER BY from the Order list, which defaults to TransactionTypeID ascending. When no
' Transaction has been assigned, each run looks in a thread named data slot for one. Order, Filter
' and Transaction must be set before Open or Fill, because each call rebuilds its SQL from them at
' that point.
#Region " Namespace Imports "

Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports System.Threading
Imports Deklarit.Data

Imports Deklarit.Db

Imports System.Resources


#End Region
'------------------------------------------------------------------------------------------------
'---------------------------------- vwTransactionByType -----------------------------------------
'------------------------------------------------------------------------------------------------
#Region " vwTransactionByType GenericDataReader "

''' <summary>
''' Forward-only reader over the filtered transactions. Open creates a DataStore, takes a connection
''' from it and executes the query. The returned reader stays tied to this object's connection, so
''' Close or Dispose must be called once the caller has finished reading.
''' </summary>
Public Class vwTransactionByTypeDataReader

	Implements IDisposable
#Region " Member variables "

	''' <summary>
	''' Transaction that the connection is taken from. If it is Nothing when Open runs, Initialize
	''' fills it from the thread data slot, and that value then stays for later calls.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As ArrayList
	
	' Command text
	Private scmdbuf As String
	''' <summary>
	''' WHERE clause built by Open. It holds the Filter text followed by the two parameterised
	''' conditions.
	''' </summary>
	Private m_WhereString As String
	Private m_Disposed As Boolean
	Private m_Closed As Boolean

	''' <summary>
	''' Each Open creates a new DataStore here. Dispose releases it through Cleanup, after the
	''' reader and the connection have been closed.
	''' </summary>
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	Private cmeaTransactionSelect3 As ReadWriteCommand
	Private eaTransactionSelect3 As IDataReader

#End Region
	''' <summary>
	''' Sets the default order and builds the ORDER BY strings once. Open rebuilds them, so Order
	''' may still be changed after construction.
	''' </summary>
	Public Sub New()

		Init_order_Eatransaction()


		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)


	End Sub
	Private Overloads Sub init_reader()


		' Resets the state flags and the SQL buffers, and picks up the ambient transaction. This
		' must run before GetReadWriteConnection, which uses daCurrentTransaction.
		Initialize()


		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)


		' A new store is made on every Open, so a reader that was closed and disposed can be
		' opened again.
		dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

		m_Disposed = False
		m_Closed = True

	End Sub

	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property
	''' <summary>
	''' Runs the query for one transaction type and one asset and returns the open reader. Rows come
	''' back in the order set by Order, with the columns listed in the SELECT below; UserName comes
	''' from the joined xUsers table.
	''' </summary>
	Public Function Open(ByVal intTransactionTypeID As Integer, ByVal intAssetID As Integer) As IDataReader


		init_reader()
		m_Closed = False

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' The Filter text goes verbatim between WHERE and the fixed conditions. If Filter was
		' never set, filterString is Nothing, which VB concatenates as an empty string.
		m_WhereString = " WHERE " & filterString & "  (TM1.[TransactionTypeID] = @intTransactionTypeID) AND (TM1.[AssetID] = @intAssetID)"


		' Column positions 0 to 9 in this SELECT are the ordinals a caller reads from the returned
		' reader.
		scmdbuf = "SELECT TM1.[TransactionID], TM1.[TransactionTypeID], TM1.[TransactionDate], TM1.[TransactionLocationToID], TM1.[TransactionLocationFromID], TM1.[AssetID], T2.[UserName], TM1.[ReasonID], TM1.[TransactionComments], TM1.[UserID] FROM ([eaTransaction] TM1 INNER JOIN [xUsers] T2 ON T2.[UserID] = TM1.[UserID])" & m_WhereString & " " & orderString & "  "


		'create the command obj
		cmeaTransactionSelect3 = connDefault.GetCommand(scmdbuf, False)

		' Parameters are added only when the command has none, so a command that comes back
		' already holding them does not get duplicates. SetParameter then fills them by position,
		' 0 for the type and 1 for the asset, which matches the order in which they were added.
		If cmeaTransactionSelect3.IDbCommand.Parameters.Count = 0 Then
			cmeaTransactionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intTransactionTypeID", DbType.Int32))
			cmeaTransactionSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intAssetID", DbType.Int32))

		End If

		cmeaTransactionSelect3.SetParameter(0, intTransactionTypeID)
		cmeaTransactionSelect3.SetParameter(1, intAssetID)

		cmeaTransactionSelect3.ErrorMask = cmeaTransactionSelect3.ErrorMask Or ErrorMask.NotFound

		' The configured ReaderCommandBehavior is used only when there is no transaction; inside a
		' transaction the reader runs with CommandBehavior.Default.
		eaTransactionSelect3 = cmeaTransactionSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

		Return eaTransactionSelect3

	End Function

	''' <summary>
	''' Closes the reader, then the connection, then disposes the DataStore. The nested Finally
	''' blocks make sure each later step runs even if an earlier close throws.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose

		' Makes repeated calls, such as Close followed by Dispose, do nothing after the first one.
		If m_Disposed Then Exit Sub

		m_Disposed = True

		Try
			If Not eaTransactionSelect3 Is Nothing Then eaTransactionSelect3.Close()

		Finally
			Try
				If Not connDefault Is Nothing Then connDefault.Close()

			Finally


				If Not dsDefault Is Nothing Then Cleanup()


			End Try

		End Try


	End Sub
	''' <summary>
	''' Same as Dispose. The reader can afterwards be reopened with Open, because init_reader clears
	''' m_Disposed.
	''' </summary>
	Public Sub Close()

		Dispose()

	End Sub


#Region " Order and Filter Properties "

	Public Property Order() As ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	''' <summary>
	''' Joins the keys in Order into one ORDER BY clause. A key whose ascending flag equals
	''' AscendingOrder is written plain; any other key gets DESC. Passing False therefore reverses
	''' every key. For the default list, True gives " ORDER BY  TM1.[TransactionTypeID]" and False
	''' gives the same clause with " DESC". An empty list gives "", and a Nothing list throws on
	''' Count.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim stringOrder As String = ""
		Dim sepOrder As String = ""
		Dim attributeOrder As OrderAttribute
		If ListOrder.Count > 0 Then
			sepOrder = " ORDER BY "
		End If

		' Each element is cast to this class's own OrderAttribute. An element of any other type,
		' including the adapter's nested OrderAttribute, throws InvalidCastException.
		For Each attributeOrder In ListOrder
			If attributeOrder.OrderAttributeAscending = AscendingOrder Then
				stringOrder = stringOrder & sepOrder & " " & attributeOrder.OrderAttributeString
			Else
				stringOrder = stringOrder & sepOrder & " " & attributeOrder.OrderAttributeString & " DESC"
			End If
			sepOrder = ", "

		Next

		Return stringOrder

	End Function

	''' <summary>
	''' Stores the raw condition and keeps the result of QueryHelper.AddFilterString, which Open
	''' inserts into the WHERE clause.
	''' </summary>
	Public Property Filter() As String
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

#End Region
#Region " Init Methods "

	''' <summary>
	''' Replaces the whole Order list, so any keys added earlier are discarded.
	''' </summary>
	Private Sub Init_order_Eatransaction()
		Order = New ArrayList()

		Order.Add(New OrderAttribute(Attribute.TransactionTypeID, True))
	End Sub
#End Region


	''' <summary>
	''' The members are numbered 0 to 8, in the same order as attributeNames. Because UserID has no
	''' member here, it cannot be used as an order key even though the query selects it.
	''' </summary>
	Enum Attribute
			TransactionID
			TransactionTypeID
			TransactionDate
			TransactionLocationToID
			TransactionLocationFromID
			AssetID
			UserName
			ReasonID
			TransactionComments

	End Enum


	''' <summary>
	''' Indexes attributeNames by the enum value. For example, Attribute.UserName is 6 and returns
	''' "T2.[UserName]".
	''' </summary>
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

		Return attributeNames(attribute)

	End Function

#Region " Attribute Names "

	''' <summary>
	''' Each entry must stay at the index of its Attribute member; an inserted member without a
	''' matching entry here would shift every later name.
	''' </summary>
	Shared attributeNames() As String = New String() { "TM1.[TransactionID]", "TM1.[TransactionTypeID]", "TM1.[TransactionDate]", "TM1.[TransactionLocationToID]", "TM1.[TransactionLocationFromID]", "TM1.[AssetID]", "T2.[UserName]", "TM1.[ReasonID]", "TM1.[TransactionComments]" }

#End Region
	''' <summary>
	''' One sort key. The SQL column text is looked up once in the constructor, so later changes to
	''' OrderAttributeName do not change OrderAttributeString.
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

		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub

	End Class

	''' <summary>
	''' This method performs necessary clean-up, for example: closing the database connection used.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Only fills Transaction from the named thread slot when none is set. If that slot holds
	''' nothing, the query runs without a transaction.
	''' </summary>
	Private Sub Initialize()


		m_Disposed = False
		m_Closed = False

		scmdbuf = ""
		m_WhereString = ""

		If Me.Transaction Is Nothing Then
			Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

End Class

#End Region


#Region " vwTransactionByType GenericDataAdapter "

''' <summary>
''' Read-only adapter that fills a typed dataset. The typed Fill and FillPage methods store the type
''' and asset values, run executePrivate on a connection from the DataStore created in the
''' constructor, and then call Cleanup. The untyped overloads reuse the stored parameter values, and
''' Update always throws.
''' </summary>
Public Class vwTransactionByTypeDataAdapter
	Implements IDataAdapter, IvwTransactionByTypeDataAdapter


#Region " Member variables "


	Private vwTransactionByTypeSet As vwTransactionByTypeDataSet

	Private daCurrentTransaction As IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As ArrayList
	''' <summary>
	''' Shared between GetFillParameters and SetFillParameters. Its values are the ones the
	''' parameterless typed Fill and FillPage overloads parse.
	''' </summary>
	Private fillDataParameters() As DbParameter
	Private roweaTransaction As vwTransactionByTypeDataSet.eaTransactionRow
	''' <summary>
	''' Type and asset values that executePrivate binds to the command. Initialize sets them to 0,
	''' and Fill and FillPage then set them again before executing.
	''' </summary>
	Private AV8intTran As Integer
	Private AV9intAsse As Integer

	' Command text
	Private scmdbuf As String
	Private m_WhereString As String
	Private sWhereSep As String

	''' <summary>
	''' Result of the last count query. It is set to 0 when COUNT returns DBNull.
	''' </summary>
	Private m_RecordCount As Integer

	''' <summary>
	''' Holding fields for the current row. executePrivate overwrites them for each row before
	''' copying them into a new DataRow.
	''' </summary>
	Private m_TransactionID As Long
	Private m_TransactionTypeID As Long
	Private m_TransactionDate As DateTime
	Private m_TransactionLocationToID As Long
	Private m_TransactionLocationFromID As Long
	Private m_AssetID As Long
	Private m_ReasonID As Long
	Private m_UserID As Long
	''' <summary>
	''' Null flags that the Db getters set for each column. When a flag is set, the matching DataRow
	''' column receives DBNull instead of the holding value.
	''' </summary>
	Private m__TransactionIDIsNull As Boolean
	Private m__TransactionTypeIDIsNull As Boolean
	Private m__TransactionDateIsNull As Boolean
	Private m__TransactionLocationToIDIsNull As Boolean
	Private m__TransactionLocationFromIDIsNull As Boolean
	Private m__AssetIDIsNull As Boolean
	Private m__UserNameIsNull As Boolean
	Private m__ReasonIDIsNull As Boolean
	Private m__TransactionCommentsIsNull As Boolean
	Private m__UserIDIsNull As Boolean
	Private m_UserName As String
	Private m_TransactionComments As String
	Private dsDefault As DataStore
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	Private connDefault As ReadWriteConnection
	Private cmeaTransactionSelect1 As ReadWriteCommand
	Private eaTransactionSelect1 As IDataReader
	Private cmeaTransactionSelect2 As ReadWriteCommand
	Private eaTransactionSelect2 As IDataReader

	''' <summary>
	''' Column text for each Attribute member, by index. It is used by GetAttributeName and by
	''' OrderAttribute.
	''' </summary>
	Shared attributeNames() As String = New String() { "TM1.[TransactionID]", "TM1.[TransactionTypeID]", "TM1.[TransactionDate]", "TM1.[TransactionLocationToID]", "TM1.[TransactionLocationFromID]", "TM1.[AssetID]", "T2.[UserName]", "TM1.[ReasonID]", "TM1.[TransactionComments]" }


#End Region


	''' <summary>
	''' The DataStore is created once here. After that, Fill, FillPage, GetRecordCount and
	''' executePrivate each call Cleanup to dispose it.
	''' </summary>
	Public Sub New()
		dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		Init_order_Eatransaction()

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

	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim stringOrder As String = ""
		Dim sepOrder As String = ""
		Dim attributeOrder As OrderAttribute
		If ListOrder.Count > 0 Then
			sepOrder = " ORDER BY "
		End If

		For Each attributeOrder In ListOrder
			If attributeOrder.OrderAttributeAscending = AscendingOrder Then
				stringOrder = stringOrder & sepOrder & " " & attributeOrder.OrderAttributeString
			Else
				stringOrder = stringOrder & sepOrder & " " & attributeOrder.OrderAttributeString & " DESC"
			End If
			sepOrder = ", "

		Next

		Return stringOrder

	End Function

#Region " MissingMapping methods "

	''' <summary>
	''' Fixed at Passthrough, and the setter ignores any value assigned.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
			'==> No action necessary.
		End Set
	End Property

	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
			'==> No action necessary.
		End Set
	End Property

	''' <summary>
	''' A new, empty collection is returned on every get, so mappings added to it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New DataTableMappingCollection()
		End Get
	End Property

#End Region

#Region " IDataAdapter interface "

	''' <summary>
	''' Adds no schema and ignores schemaType. It only copies the dataset's existing tables into an
	''' array, and an empty dataset gives an empty array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		' Create an array with one element per table in the input dataset
		Dim tables(dataSet.Tables.Count - 1) As DataTable
		' Copy the tables from the input dataset to the tables
		dataSet.Tables.CopyTo(tables, 0)
		' return the table array
		Return tables
	End Function

	''' <summary>
	''' The adapter only reads, so any attempt to save changes throws.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
		Throw New InvalidOperationException()
	End Function

	''' <summary>
	''' Return the fill parameters passed with the Fill method.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
		' Creates the two parameter prototypes on the first call, with names without "@" and type
		' Int32, and returns that same array afterwards. Their values stay Nothing until
		' SetFillParameters runs or the caller sets them on the returned array.
		If fillDataParameters Is Nothing Then
			' returning prototype of this DataAdapter's SELECT command
			Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim parameter1 As DbParameter = factory.CreateParameter()
			parameter1.ParameterName = "intTransactionTypeID"
			parameter1.DbType = System.Data.DbType.Int32

			Dim parameter2 As DbParameter = factory.CreateParameter()
			parameter2.ParameterName = "intAssetID"
			parameter2.DbType = System.Data.DbType.Int32

			fillDataParameters = New DbParameter() {parameter1, parameter2}

		End If
		Return fillDataParameters
	End Function

	Private Sub SetFillParameters(ByVal intTransactionTypeID As Integer, ByVal intAssetID As Integer)
		' The array is created when missing, and the values are written on every call. The
		' untyped Fill and FillPage overloads read those stored values.
		If (fillDataParameters Is Nothing) Then
			GetFillParameters()
		End If
		fillDataParameters(0).Value = intTransactionTypeID
		fillDataParameters(1).Value = intAssetID
	End Sub

	''' <summary>
	''' Loads every matching row into dataSet.eaTransaction. The return value is always 0; the rows
	''' themselves appear in the table.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As vwTransactionByTypeDataSet, ByVal intTransactionTypeID As Integer, ByVal intAssetID As Integer) As Integer Implements IvwTransactionByTypeDataAdapter.Fill


		Initialize()

		' Initialize has run by this point, so daCurrentTransaction already holds any transaction
		' taken from the thread slot.
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		Me.vwTransactionByTypeSet = dataSet
		SetFillParameters(intTransactionTypeID, intAssetID)

		AV8intTran = intTransactionTypeID
		AV9intAsse = intAssetID
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)


		Try

			' startRow 0 and maxRows -1 select the unpaged query in executePrivate, and the row
			' loop then reads until the reader is exhausted.
			executePrivate(0, -1)

		Finally

			Cleanup()
		End Try
		Return 0
	End Function


	''' <summary>
	''' Same as Fill, but loads at most maxRows rows starting after startRow rows. A maxRows below 0
	''' means no upper limit.
	''' </summary>
	Public Overridable Overloads Function FillPage(ByVal dataSet As vwTransactionByTypeDataSet, ByVal intTransactionTypeID As Integer, ByVal intAssetID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwTransactionByTypeDataAdapter.FillPage


		Initialize()

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		Me.vwTransactionByTypeSet = dataSet
		SetFillParameters(intTransactionTypeID, intAssetID)

		AV8intTran = intTransactionTypeID
		AV9intAsse = intAssetID
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)


		Try

			executePrivate(startRow, maxRows)

		Finally

			Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Counts the matching rows without loading them. This path does not call Initialize, so it
	''' uses whatever Transaction already holds and does not look in the thread slot.
	''' </summary>
	Public Overridable Function GetRecordCount(ByVal intTransactionTypeID As Integer, ByVal intAssetID As Integer) As Integer Implements IvwTransactionByTypeDataAdapter.GetRecordCount

		Try

			SetFillParameters(intTransactionTypeID, intAssetID)
			Return GetInternalRecordCount(intTransactionTypeID, intAssetID)

		Finally
			Cleanup()
		End Try

	End Function
	Private Function GetInternalRecordCount(ByVal intTransactionTypeID As Integer, ByVal intAssetID As Integer) As Integer


		' The count query has no ORDER BY, and it uses the same join and filter as the fill.
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' This count applies filterString as the fill does, so it counts only the rows for the
		' type and asset that match Filter.
		Dim countWhereString As String = " WHERE " & filterString & "  (TM1.[TransactionTypeID] = @intTransactionTypeID) AND (TM1.[AssetID] = @intAssetID)"
		scmdbuf = "SELECT COUNT(*) FROM ([eaTransaction] TM1 INNER JOIN [xUsers] T2 ON T2.[UserID] = TM1.[UserID])" & countWhereString & "  "

		cmeaTransactionSelect1 = connDefault.GetCommand(scmdbuf, False)

		If cmeaTransactionSelect1.IDbCommand.Parameters.Count = 0 Then
			cmeaTransactionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intTransactionTypeID", DbType.Int32))
			cmeaTransactionSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intAssetID", DbType.Int32))

		End If

		cmeaTransactionSelect1.SetParameter(0, intTransactionTypeID)
		cmeaTransactionSelect1.SetParameter(1, intAssetID)

		cmeaTransactionSelect1.ErrorMask = cmeaTransactionSelect1.ErrorMask Or ErrorMask.NotFound

		eaTransactionSelect1 = cmeaTransactionSelect1.FetchData()

		' A NULL in the first column is reported as a count of 0.
		If eaTransactionSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = eaTransactionSelect1.GetInt32(0)
		End If

		eaTransactionSelect1.Close()

		Return m_RecordCount


	End Function

#End Region

#Region " Overloaded Fill and FillPage "

	Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwTransactionByTypeDataAdapter.Fill
		' The given DataSet is used directly when it is a vwTransactionByTypeDataSet; any other
		' DataSet is filled through a new typed dataset and merged.
		Me.vwTransactionByTypeSet = TryCast(dataSet, vwTransactionByTypeDataSet)

		If Not Me.vwTransactionByTypeSet Is Nothing Then
			Return Fill(Me.vwTransactionByTypeSet)
		Else
			' Create a new dataset object
			Me.vwTransactionByTypeSet = New vwTransactionByTypeDataSet()

			Me.Fill(Me.vwTransactionByTypeSet)

			' Merge this datatable data with the input dataset data
			dataSet.Merge(Me.vwTransactionByTypeSet)

			Return 0
		End If

	End Function


	''' <summary>
	''' Like the untyped Fill, but paged. A dataset that is not typed gets only the requested page
	''' merged into it.
	''' </summary>
	Public Overridable Overloads Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwTransactionByTypeDataAdapter.FillPage
		Me.vwTransactionByTypeSet = TryCast(dataSet, vwTransactionByTypeDataSet)

		If Not Me.vwTransactionByTypeSet Is Nothing Then
			Return FillPage(Me.vwTransactionByTypeSet, startRow, maxRows)
		Else
			' Create a new dataset object
			Me.vwTransactionByTypeSet = New vwTransactionByTypeDataSet()

			Me.FillPage(Me.vwTransactionByTypeSet, startRow, maxRows)

			' Merge this datatable data with the input dataset data
			dataSet.Merge(Me.vwTransactionByTypeSet)

			Return 0
		End If

	End Function

	''' <summary>
	''' Using the IDataAdapter.Fill method, this version of fill can only be used when fill parameters where previously specified in GetFillParameters()
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As vwTransactionByTypeDataSet) As Integer Implements IvwTransactionByTypeDataAdapter.Fill
		' Parses the values stored in the parameter array. If the array exists but a value is
		' still Nothing, ToString throws before any query runs.
		If Not (fillDataParameters Is Nothing) Then
			Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString()), Int32.Parse(fillDataParameters(1).Value.ToString()))
		Else
			Throw New ArgumentException()
		End If

		Return 0
	End Function

	''' <summary>
	''' Using the IDataAdapter.Fill method, this version of fill can only be used when fill parameters where previously specified in GetFillParameters()
	''' </summary>
	Public Overridable Overloads Function FillPage(ByVal dataSet As vwTransactionByTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwTransactionByTypeDataAdapter.FillPage
		' The same rule as the parameterless Fill applies here: the stored values must be present
		' before the page can be loaded.
		If Not (fillDataParameters Is Nothing) Then
			FillPage(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString()), Int32.Parse(fillDataParameters(1).Value.ToString()), startRow, maxRows)
		Else
			Throw New ArgumentException()
		End If

		Return 0
	End Function

#End Region


	''' <summary>
	''' Builds the SELECT according to the paging arguments, then reads the rows into the typed
	''' table, turning NULL columns into DBNull. It needs connDefault, vwTransactionByTypeSet and
	''' the stored type and asset values to be set first, as the typed Fill and FillPage overloads
	''' do.
	''' </summary>
	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

		m_WhereString = " WHERE " & filterString & "  (TM1.[TransactionTypeID] = @intTransactionTypeID) AND (TM1.[AssetID] = @intAssetID)"

		' There are three forms. With startRow 0 and maxRows 10, the query is TOP 10. With
		' startRow above 0, a ROW_NUMBER subquery is used. With startRow 0 and maxRows -1, the
		' query is unlimited.
		If maxRows >= 0 OrElse startRow > 0 Then
			If startRow = 0 Then
				scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[TransactionID], TM1.[TransactionTypeID], TM1.[TransactionDate], TM1.[TransactionLocationToID], TM1.[TransactionLocationFromID], TM1.[AssetID], T2.[UserName], TM1.[ReasonID], TM1.[TransactionComments], TM1.[UserID]  FROM ([eaTransaction] TM1 INNER JOIN [xUsers] T2 ON T2.[UserID] = TM1.[UserID])" & m_WhereString & orderString

			Else
				If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If
				' Pages through ROW_NUMBER numbered by orderString, so Order must not be empty
				' here; OVER requires an ORDER BY. For example, startRow 20 with maxRows 10 gives
				' "BETWEEN 21 AND 30", and startRow 20 with maxRows -1 gives ">= 21".
				scmdbuf = " SELECT * FROM ( SELECT  TM1.[TransactionID], TM1.[TransactionTypeID], TM1.[TransactionDate], TM1.[TransactionLocationToID], TM1.[TransactionLocationFromID], TM1.[AssetID], T2.[UserName], TM1.[ReasonID], TM1.[TransactionComments], TM1.[UserID], ROW_NUMBER() OVER  ( " & orderString & " ) AS DK_PAGENUM   FROM ([eaTransaction] TM1 INNER JOIN [xUsers] T2 ON T2.[UserID] = TM1.[UserID]) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM " & CStr(IIf(maxRows >= 0, "BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString(), ">= " & (startRow + 1).ToString()))

			End If
		Else
			scmdbuf = "SELECT TM1.[TransactionID], TM1.[TransactionTypeID], TM1.[TransactionDate], TM1.[TransactionLocationToID], TM1.[TransactionLocationFromID], TM1.[AssetID], T2.[UserName], TM1.[ReasonID], TM1.[TransactionComments], TM1.[UserID] FROM ([eaTransaction] TM1 INNER JOIN [xUsers] T2 ON T2.[UserID] = TM1.[UserID])" & m_WhereString & orderString & " "

		End If

		'create the command obj
		cmeaTransactionSelect2 = connDefault.GetCommand(scmdbuf, False)

		If cmeaTransactionSelect2.IDbCommand.Parameters.Count = 0 Then
			cmeaTransactionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intTransactionTypeID", DbType.Int32))
			cmeaTransactionSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intAssetID", DbType.Int32))

		End If

		' Values come from the stored fields, not the method arguments; executePrivate has no type
		' or asset parameters of its own.
		cmeaTransactionSelect2.SetParameter(0, AV8intTran)
		cmeaTransactionSelect2.SetParameter(1, AV9intAsse)

		cmeaTransactionSelect2.ErrorMask = cmeaTransactionSelect2.ErrorMask Or ErrorMask.NotFound

		eaTransactionSelect2 = cmeaTransactionSelect2.FetchData()

		Dim i As Integer = 0

		' The loop relies on HasMoreRows as set on the command by FetchData. i counts the rows
		' loaded, so with maxRows -1 it never matches and every row is read, while with 10 it
		' stops after ten rows.
		Do While cmeaTransactionSelect2.HasMoreRows AndAlso i <> maxRows

			' Ordinals 0 to 9 follow the column list of whichever SELECT was built. The ROW_NUMBER
			' form adds DK_PAGENUM after them, so these positions still hold.
			m_TransactionID = dsDefault.Db.GetInt64(eaTransactionSelect2, 0, m__TransactionIDIsNull)
			m_TransactionTypeID = dsDefault.Db.GetInt64(eaTransactionSelect2, 1, m__TransactionTypeIDIsNull)
			m_TransactionDate = dsDefault.Db.GetDateTime(eaTransactionSelect2, 2, m__TransactionDateIsNull)
			m_TransactionLocationToID = dsDefault.Db.GetInt64(eaTransactionSelect2, 3, m__TransactionLocationToIDIsNull)
			m_TransactionLocationFromID = dsDefault.Db.GetInt64(eaTransactionSelect2, 4, m__TransactionLocationFromIDIsNull)
			m_AssetID = dsDefault.Db.GetInt64(eaTransactionSelect2, 5, m__AssetIDIsNull)
			m_UserName = dsDefault.Db.GetString(eaTransactionSelect2, 6, m__UserNameIsNull)
			m_ReasonID = dsDefault.Db.GetInt64(eaTransactionSelect2, 7, m__ReasonIDIsNull)
			m_TransactionComments = dsDefault.Db.GetString(eaTransactionSelect2, 8, m__TransactionCommentsIsNull)
			m_UserID = dsDefault.Db.GetInt64(eaTransactionSelect2, 9, m__UserIDIsNull)


			m_UserName = dsDefault.Db.GetString(eaTransactionSelect2, 6, m__UserNameIsNull)
			' A new row is created for each record and filled column by column before it is added.
			roweaTransaction = vwTransactionByTypeSet.eaTransaction.NeweaTransactionRow()

			roweaTransaction("TransactionID") = IIf(m__TransactionIDIsNull, DBNull.Value, m_TransactionID)
			roweaTransaction("TransactionTypeID") = IIf(m__TransactionTypeIDIsNull, DBNull.Value, m_TransactionTypeID)
			roweaTransaction("TransactionDate") = IIf(m__TransactionDateIsNull, DBNull.Value, m_TransactionDate)
			roweaTransaction("TransactionLocationToID") = IIf(m__TransactionLocationToIDIsNull, DBNull.Value, m_TransactionLocationToID)
			roweaTransaction("TransactionLocationFromID") = IIf(m__TransactionLocationFromIDIsNull, DBNull.Value, m_TransactionLocationFromID)
			roweaTransaction("AssetID") = IIf(m__AssetIDIsNull, DBNull.Value, m_AssetID)
			roweaTransaction("UserName") = IIf(m__UserNameIsNull, DBNull.Value, m_UserName)
			roweaTransaction("ReasonID") = IIf(m__ReasonIDIsNull, DBNull.Value, m_ReasonID)
			roweaTransaction("TransactionComments") = IIf(m__TransactionCommentsIsNull, DBNull.Value, m_TransactionComments)


			' The row must be added only after all its columns are set, because
			' AddRowEatransaction also accepts the row's changes.
			AddRowEatransaction()
			i = i + 1

			' Moves to the next record. When Read returns False, the loop ends.
			cmeaTransactionSelect2.HasMoreRows = eaTransactionSelect2.Read()
		Loop
		eaTransactionSelect2.Close()
		Cleanup()


	End Sub

	''' <summary>
	''' This method performs necessary clean-up, for example: closing the database connection used.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub



	''' <summary>
	''' AcceptChanges marks the added row as Unchanged, so the filled dataset holds no pending
	''' inserts.
	''' </summary>
	Private Sub AddRowEatransaction()

		vwTransactionByTypeSet.eaTransaction.AddeaTransactionRow(roweaTransaction)
		roweaTransaction.AcceptChanges()
	End Sub


	''' <summary>
	''' Stores the raw condition and the converted text, which executePrivate and the count query
	''' place between WHERE and the type and asset conditions.
	''' </summary>
	Public Property Filter() As String Implements IvwTransactionByTypeDataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property


	''' <summary>
	''' Resets Order to the single default key, TransactionTypeID ascending.
	''' </summary>
	Private Sub Init_order_Eatransaction()
		Order = New ArrayList()

		Order.Add(New OrderAttribute(Attribute.TransactionTypeID, True))
	End Sub
	''' <summary>
	''' This function provides the current attribute names for the data store.
	'''<example>
	'''
	''' To get the text for attribute TransactionDate you would use GetAttributeName(Attribute.TransactionDate)
	'''</example>
	'''</summary>
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

		Return attributeNames(attribute)

	End Function

	''' <summary>
	''' Clears the per-run state before each typed Fill or FillPage. This includes setting every
	''' null flag to False and every holding field to its default, so no values from an earlier run
	''' remain.
	''' </summary>
	Private Sub Initialize()

		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		AV8intTran = 0
		AV9intAsse = 0
		scmdbuf = ""
		m_WhereString = ""
		m_RecordCount = 0
		sWhereSep = ""

		m__TransactionIDIsNull = False
		m_TransactionID = 0
		m__TransactionTypeIDIsNull = False
		m_TransactionTypeID = 0
		m__TransactionDateIsNull = False
		m_TransactionDate = DateTime.MinValue
		m__TransactionLocationToIDIsNull = False
		m_TransactionLocationToID = 0
		m__TransactionLocationFromIDIsNull = False
		m_TransactionLocationFromID = 0
		m__AssetIDIsNull = False
		m_AssetID = 0
		m__UserNameIsNull = False
		m_UserName = ""
		m__ReasonIDIsNull = False
		m_ReasonID = 0
		m__TransactionCommentsIsNull = False
		m_TransactionComments = ""
		m__UserIDIsNull = False
		m_UserID = 0

		' An explicitly assigned Transaction takes priority; the thread slot is only read when
		' none has been set.
		If Me.Transaction Is Nothing Then
			Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If

	End Sub

	''' <summary>
	''' Sort key for the adapter. Its constructors read the adapter's attributeNames, so the column
	''' text is fixed when the key is created.
	''' </summary>
	Public Class OrderAttribute

		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			' An enum value outside 0 to 8 throws IndexOutOfRangeException here.
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub

		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub

	End Class


	''' <summary>
	''' The members must stay in step with the adapter's attributeNames array, index for index.
	''' </summary>
	Enum Attribute
			TransactionID
			TransactionTypeID
			TransactionDate
			TransactionLocationToID
			TransactionLocationFromID
			AssetID
			UserName
			ReasonID
			TransactionComments
	End Enum

End Class

#End Region
