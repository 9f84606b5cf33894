' Loads the depreciation rows of one asset from the eaDepreciation table into a typed
' vwDepreciationByAssetNoDataSet, either all at once or one page at a time, and counts them. The
' ID-less Fill and FillPage overloads end in the typed Fill or FillPage that takes an asset ID.
' That method resets the scan state, opens a connection on the current or thread-stored
' transaction and rebuilds the ORDER BY text from Order. It then hands over to executePrivate,
' which builds the SQL, reads each record and appends it to the data set. The asset ID is kept in
' the cached fill parameter, so overloads without an ID reuse the last one set, and Update throws
' while schema and mapping settings are fixed.
Imports Deklarit.Data
Imports System.Resources
Imports System.Globalization

Public Class vwDepreciationByAssetNoDataAdapter
 Implements IDataAdapter
 Implements IvwDepreciationByAssetNoDataAdapter
 
 ''' <summary>
 ''' Typed data set that executePrivate adds rows to; each Fill or FillPage sets it before the query
 ''' runs.
 ''' </summary>
 Private vwDepreciationByAssetNoSet As vwDepreciationByAssetNoDataSet
 Private daCurrentTransaction As System.Data.IDbTransaction
 Private filterCondition As String
 Private filterString As String
 Private filterStringCond As String
 Private orderString As String
 Private reverseOrderString As String
    ''' <summary>
    ''' List of OrderAttribute entries that GetOrderString turns into ORDER BY text; it defaults to
    ''' AssetID ascending.
    ''' </summary>
    Private orderArray As ArrayList
   ''' <summary>
   ''' Cached one-element parameter array whose value holds the last asset ID; the ID-less Fill and
   ''' FillPage overloads read it back.
   ''' </summary>
   Private fillDataParameters As System.Data.Common.DbParameter()
   Private roweaDepreciation As vwDepreciationByAssetNoDataSet.eaDepreciationRow
 Private AV8intAsse As Integer 
 Private m_RecordCount As Integer
 Private m_DepreciationPeriod As Integer
 Private m_DepreciationID As Long
 Private m_AssetID As Long
 Private m_DepreciationPurchaseCost As Decimal
 Private m_DepreciationSalvageValue As Decimal
 Private m_DepreciationCurrentValue As Decimal
 Private scmdbuf As String
 Private m_WhereString As String
 Private sWhereSep As String
 Private m_DepreciationPurchaseDate As Date
 Private m_DepreciationLastDepreciationDate As Date
 ''' <summary>
 ''' Null flags set by the Db getters for each column of the current record, so that DBNull is
 ''' written instead of the value read.
 ''' </summary>
 Private m__DepreciationPurchaseOrderIsNull As Boolean
 Private m__DepreciationPurchaseDateIsNull As Boolean
 Private m__DepreciationPurchaseCostIsNull As Boolean
 Private m__DepreciationSalvageValueIsNull As Boolean
 Private m__DepreciationIDIsNull As Boolean
 Private m__DepreciationPeriodIsNull As Boolean
 Private m__DepreciationCurrentValueIsNull As Boolean
 Private m__DepreciationLastDepreciationDateIsNull As Boolean
 Private m__AssetIDIsNull As Boolean
 Private m_DepreciationPurchaseOrder As String
 Private dsDefault As DataStore
 Private resourceManager As System.Resources.ResourceManager
 Private resourceManagerTables As System.Resources.ResourceManager
 Private connDefault As ReadWriteConnection 
 Private cmeaDepreciationSelect1 As ReadWriteCommand
 Private eaDepreciationSelect1 As IDataReader 
 Private cmeaDepreciationSelect2 As ReadWriteCommand
 Private eaDepreciationSelect2 As IDataReader 


 ''' <summary>
 ''' SQL column text indexed by the Attribute enum's ordinal, so both must list the columns in the
 ''' same order; e.g. Attribute.DepreciationID (5) maps to TM1.[DepreciationID].
 ''' </summary>
 Private Shared attributeNames As String() = New String() { _
"TM1.[AssetID]", "TM1.[DepreciationPurchaseOrder]", "TM1.[DepreciationPurchaseDate]", "TM1.[DepreciationPurchaseCost]", "TM1.[DepreciationSalvageValue]", "TM1.[DepreciationID]", "TM1.[DepreciationPeriod]", "TM1.[DepreciationCurrentValue]", "TM1.[DepreciationLastDepreciationDate]"}
 
 Public Sub New()
   MyBase.New()
   ' The only DataStore this adapter creates; it targets SQL Server through the SqlClient provider
   ' and the configured connection string.
   dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
   ' Default sort is AssetID ascending, which gives orderString " ORDER BY  TM1.[AssetID]" and
   ' reverseOrderString " ORDER BY  TM1.[AssetID] DESC".
   Init_order_Eadepreciation()
             orderString = GetOrderString(Order, True)
             reverseOrderString = GetOrderString(Order, False)
 End Sub

	Public Property Transaction() As System.Data.IDbTransaction 
		Get
			Return daCurrentTransaction
		End Get
		Set
			daCurrentTransaction = Value
		End Set
	End Property

		Public Property [Order]() As ArrayList 
			Get
				Return orderArray
			End Get
			Set
				orderArray = Value
			End Set
		End Property
  
	  ''' <summary>
	  ''' Builds the ORDER BY clause: the first entry is preceded by " ORDER BY " and later ones by
	  ''' ", ". An entry stays plain when its own direction equals AscendingOrder and gets DESC
	  ''' otherwise, so passing False flips every entry. An empty list yields an empty string.
	  ''' </summary>
	  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		  Dim strOrder As String = ""
		  Dim strOrderSep As String = ""

			If ListOrder.Count > 0 Then
				strOrderSep = " ORDER BY "
			End If
			Dim orderAttr As vwDepreciationByAssetNoDataAdapter.OrderAttribute
			For Each orderAttr In ListOrder
				If orderAttr.OrderAttributeAscending = AscendingOrder Then
					strOrder += strOrderSep + " " + orderAttr.OrderAttributeString
				Else
            strOrder += strOrderSep + " " + orderAttr.OrderAttributeString + " DESC"
         End If

				strOrderSep = ", "
			Next
			Return strOrder
		  
	  End Function
  
   ''' <summary>
   ''' Always Passthrough; the setter discards the value.
   ''' </summary>
   Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
       Get
           Return System.Data.MissingMappingAction.Passthrough
       End Get
       Set
       End Set
   End Property
   
   ''' <summary>
   ''' Always Ignore; the setter discards the value.
   ''' </summary>
   Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
       Get
           Return System.Data.MissingSchemaAction.Ignore
       End Get
       Set
       End Set
   End Property
   
   ''' <summary>
   ''' A new empty collection on every call, so mappings added to it are not kept.
   ''' </summary>
   Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
       Get
           Return New System.Data.Common.DataTableMappingCollection
       End Get
   End Property
   
   		''' <summary>
   		''' Returns the data set's existing tables as an array without reading the database or
   		''' changing the schema; schemaType is not used.
   		''' </summary>
   		Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As System.Data.DataTable() Implements IDataAdapter.FillSchema
				Dim dataTables(dataset.Tables.Count - 1) As DataTable
				dataSet.Tables.CopyTo(dataTables, 0)
				Return dataTables

		End Function


     
		Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
			' Writing back is not supported by this adapter.
			Throw New InvalidOperationException
		End Function
		''' <summary>
		''' Creates the SqlClient parameter named intAssetID once and returns the same array
		''' afterwards.
		''' </summary>
		Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IDataAdapter.GetFillParameters
			If fillDataParameters Is Nothing Then
				Dim parameter0 As System.Data.Common.DbParameter = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
				parameter0.ParameterName = "intAssetID"
				parameter0.DbType = System.Data.DbType.Int32
				fillDataParameters = New System.Data.Common.DbParameter(){ parameter0 }
			End If
			Return fillDataParameters
		End Function
		'Fill parameters that are identical in all fill methods
		Private Sub SetFillParameters(ByVal intAssetID As Integer)
			' The parameter array is created on first use, and the ID is stored on every call.
			If fillDataParameters Is Nothing Then
				GetFillParameters
			End If 
			' The ID-less Fill and FillPage overloads parse this stored value back as the asset
			' ID.
			fillDataParameters(0).Value = intAssetID
		End Sub 
		Public Overloads Overridable Function Fill(ByVal dataSet As vwDepreciationByAssetNoDataSet, ByVal intAssetID As Integer) As Integer Implements IvwDepreciationByAssetNoDataAdapter.Fill
		' Initialize must run first: it clears AV8intAsse and the scan fields and, when
		' Transaction is unset, picks up the transaction from the thread slot used below.
		Initialize
      
         
         ' The connection comes from the shared DataStore and is bound to the current transaction
         ' when there is one.
         connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		   vwDepreciationByAssetNoSet = dataSet

			   SetFillParameters(intAssetID)
        AV8intAsse = intAssetID 


             ' Recomputed here so that changes made to Order after construction take effect on
             ' this fill.
             orderString = GetOrderString(Order, True)
             reverseOrderString = GetOrderString(Order, False)
      Try
    ' startRow 0 with maxRows -1 selects all matching rows with no TOP and no paging.
    executePrivate(0, -1)
       Finally
    Cleanup()
    End Try
    
		  ' Always returns 0, not the number of rows loaded.
		  Return 0
   		End Function
		Public Overloads Overridable Function FillPage(ByVal dataSet As vwDepreciationByAssetNoDataSet, ByVal intAssetID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwDepreciationByAssetNoDataAdapter.FillPage

      ' Same sequence as Fill; only the paging arguments passed to executePrivate differ.
      Initialize
      
         
         connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		   vwDepreciationByAssetNoSet = dataSet

			   SetFillParameters(intAssetID)
        AV8intAsse = intAssetID 


             orderString = GetOrderString(Order, True)
             reverseOrderString = GetOrderString(Order, False)
       Try
    ' E.g. startRow 20 with maxRows 10 loads rows 21 through 30 in Order's sort; startRow 0 uses
    ' TOP instead.
    executePrivate(startRow, maxRows)
       Finally
    Cleanup()
    End Try
   
			Return 0
   		End Function

		  ''' <summary>
		  ''' Counts the asset's rows directly. The Filter is not applied, so with a Filter set the
		  ''' count can exceed what Fill loads.
		  ''' </summary>
		  Public Overridable Function GetRecordCount(ByVal intAssetID As Integer) As Integer Implements IvwDepreciationByAssetNoDataAdapter.GetRecordCount
			  Try
				  SetFillParameters(intAssetID)
				  Return (GetInternalRecordCount(intAssetID))
			  Finally
				  Cleanup()
			  End Try
		  End Function

		  Private Function GetInternalRecordCount(ByVal intAssetID As Integer) As Integer
			   connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			   	Dim whereString As String
      		whereString = " WHERE [AssetID] = @intAssetID"


		  ' E.g. "SELECT COUNT(*) FROM [eaDepreciation] WHERE [AssetID] = @intAssetID  ".
		  scmdbuf = "SELECT COUNT(*) FROM [eaDepreciation]" + whereString + "  "
		    cmeaDepreciationSelect1 = connDefault.GetCommand(scmdbuf, False)

					 	' The parameter is added only when the command has none, so a command that
					 	' already carries @intAssetID isn't given a second one before
					 	' SetParameter(0, …) sets its value.
					 	If cmeaDepreciationSelect1.IDbCommand.Parameters.Count = 0 Then
					 	    cmeaDepreciationSelect1.IDbCommand.Parameters.Add (dsDefault.GetDbParameter("@intAssetID", System.Data.DbType.Int32))
					End If
		cmeaDepreciationSelect1.SetParameter(0, intAssetID)
		cmeaDepreciationSelect1.ErrorMask = cmeaDepreciationSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound

		   eaDepreciationSelect1 = cmeaDepreciationSelect1.FetchData()

				' A NULL count is reported as 0.
				If eaDepreciationSelect1.IsDBNull(0) Then
			    m_RecordCount =	 0
				Else
			   m_RecordCount =	 eaDepreciationSelect1.GetInt32(0)
			    End If

			   eaDepreciationSelect1.Close()
      Return m_RecordCount
   
			End Function
   
   

   		''' <summary>
   		''' Null is rejected. A typed data set is filled directly, and any other DataSet receives
   		''' the rows through Merge from a temporary typed set.
   		''' </summary>
   		Public Overloads Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwDepreciationByAssetNoDataAdapter.Fill
   

		  If dataSet Is Nothing Then
			  Throw New ArgumentNullException("dataSet")
		  End If
		  vwDepreciationByAssetNoSet = TryCast(dataSet, vwDepreciationByAssetNoDataSet)
	  If Not vwDepreciationByAssetNoSet Is Nothing Then

		  ' Uses the asset ID stored by an earlier call; e.g. after Fill(ds, 7), Fill(ds) reloads
		  ' asset 7.
		  Return Fill (vwDepreciationByAssetNoSet)
	  Else  
         vwDepreciationByAssetNoSet = New vwDepreciationByAssetNoDataSet()
         Fill(vwDepreciationByAssetNoSet)
         ' Merge copies the temporary set's tables and rows into the caller's data set.
         dataSet.Merge(vwDepreciationByAssetNoSet)
		   Return 0
	  End If
   		End Function
         
   ''' <summary>
   ''' Same split as Fill(DataSet): typed sets are paged directly, and others go through a temporary
   ''' typed set merged into the caller's.
   ''' </summary>
   Public Overloads Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwDepreciationByAssetNoDataAdapter.FillPage

     

	  vwDepreciationByAssetNoSet = TryCast(dataSet, vwDepreciationByAssetNoDataSet)
	  If Not vwDepreciationByAssetNoSet Is Nothing Then
		 Return FillPage(vwDepreciationByAssetNoSet, startRow, maxRows)
	  Else  
		 vwDepreciationByAssetNoSet = New vwDepreciationByAssetNoDataSet()
		 FillPage(vwDepreciationByAssetNoSet, startRow, maxRows)
		 	  		dataSet.Merge(vwDepreciationByAssetNoSet)
				 
		  Return 0
	  End If
   		End Function

   		''' <summary>
   		''' Needs fillDataParameters to exist already, from GetFillParameters or an earlier fill
   		''' with an ID; otherwise ArgumentException is thrown.
   		''' </summary>
   		Public Overloads Overridable Function Fill(ByVal dataSet As vwDepreciationByAssetNoDataSet) As Integer Implements IvwDepreciationByAssetNoDataAdapter.Fill
     		If Not fillDataParameters Is Nothing Then
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
         Else
				Throw New ArgumentException
			End If
         Return 0
   		End Function
   		''' <summary>
   		''' Like the ID-less Fill, but passes startRow and maxRows through to the paged fill.
   		''' </summary>
   		Public Overloads Overridable Function FillPage(ByVal dataSet As vwDepreciationByAssetNoDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwDepreciationByAssetNoDataAdapter.FillPage
     		If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString),startRow, maxRows)
         Else
				Throw New ArgumentException
			End If
         Return 0
   		End Function
	 
   		Public Sub executePrivate ( startRow As Integer,  maxRows As Integer )
   		' filterString is placed between WHERE and the AssetID test; when Filter was never set it
   		' is Nothing, which VB concatenates as an empty string.
   		m_WhereString = " WHERE " + filterString + "  TM1.[AssetID] = @intAssetID"


		   If maxRows >= 0 Then
		      If  startRow = 0   Then
		         ' First page: TOP limits the rows, e.g. maxRows 10 gives "SELECT TOP 10 ..."
		         ' followed by the WHERE and ORDER BY text.
		         scmdbuf = String.Concat("SELECT " & "TOP " & maxRows.ToString() & "  TM1.[DepreciationPurchaseOrder], TM1.[DepreciationPurchaseDate], TM1.[DepreciationPurchaseCost], TM1.[DepreciationSalvageValue], TM1.[DepreciationID], TM1.[DepreciationPeriod], TM1.[DepreciationCurrentValue], TM1.[DepreciationLastDepreciationDate], TM1.[AssetID] ", " FROM " &  "[eaDepreciation]" & " TM1" + m_WhereString, orderString)

		      Else
               If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, CultureInfo.CurrentCulture) =  0   Then
		            sWhereSep = " WHERE "
		         Else
		            sWhereSep = " AND "      
		         End If

		         ' Later pages number the rows with ROW_NUMBER() in orderString's sort and keep
		         ' the window startRow+1 to startRow+maxRows, so orderString supplies the ORDER BY
		         ' inside OVER.
		         scmdbuf = " SELECT * FROM ( " & _
							   "SELECT " & " TM1.[DepreciationPurchaseOrder], TM1.[DepreciationPurchaseDate], TM1.[DepreciationPurchaseCost], TM1.[DepreciationSalvageValue], TM1.[DepreciationID], TM1.[DepreciationPeriod], TM1.[DepreciationCurrentValue], TM1.[DepreciationLastDepreciationDate], TM1.[AssetID], ROW_NUMBER() OVER " & _
							   " ( " + orderString + " ) AS DK_PAGENUM  " & _
							   " FROM " & "[eaDepreciation]" & " TM1 " + m_WhereString + " ) AS DK_PAGE WHERE " + _
		                       "DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString()
            End If
		   Else 'maxRows < 0 
		      ' Unlimited read: the full result in orderString's order.
		      scmdbuf = String.Concat("SELECT " & "TM1.[DepreciationPurchaseOrder], TM1.[DepreciationPurchaseDate], TM1.[DepreciationPurchaseCost], TM1.[DepreciationSalvageValue], TM1.[DepreciationID], TM1.[DepreciationPeriod], TM1.[DepreciationCurrentValue], TM1.[DepreciationLastDepreciationDate], TM1.[AssetID]" , " FROM " & "[eaDepreciation]" & " TM1" + m_WhereString, orderString, " ")
 		  End If


      cmeaDepreciationSelect2 = connDefault.GetCommand(scmdbuf, False)


                 	If cmeaDepreciationSelect2.IDbCommand.Parameters.Count = 0 Then
                 	    cmeaDepreciationSelect2.IDbCommand.Parameters.Add (dsDefault.GetDbParameter("@intAssetID", System.Data.DbType.Int32))
            End If
            ' Binds AV8intAsse, which the calling Fill or FillPage set from intAssetID.
            cmeaDepreciationSelect2.SetParameter(0, AV8intAsse)
      cmeaDepreciationSelect2.ErrorMask = cmeaDepreciationSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound

      eaDepreciationSelect2 = cmeaDepreciationSelect2.FetchData() 
 
      Dim row As Integer = 0

      ' row counts the loaded records. With maxRows -1 it never equals maxRows, so reading stops
      ' only when the rows run out.
      While cmeaDepreciationSelect2.HasMoreRows AndAlso (row <> maxRows)
		      ' Each getter returns the column value and sets the matching IsNull flag; the column
		      ' indexes follow the SELECT list order, with AssetID last at 8.
		      m_DepreciationPurchaseOrder = dsDefault.Db.GetString(eaDepreciationSelect2, 0, m__DepreciationPurchaseOrderIsNull)
		      m_DepreciationPurchaseDate = dsDefault.Db.GetDateTime(eaDepreciationSelect2, 1, m__DepreciationPurchaseDateIsNull)
		      m_DepreciationPurchaseCost = dsDefault.Db.GetDecimal(eaDepreciationSelect2, 2, m__DepreciationPurchaseCostIsNull)
		      m_DepreciationSalvageValue = dsDefault.Db.GetDecimal(eaDepreciationSelect2, 3, m__DepreciationSalvageValueIsNull)
		      m_DepreciationID = dsDefault.Db.GetInt64(eaDepreciationSelect2, 4, m__DepreciationIDIsNull)
		      m_DepreciationPeriod = dsDefault.Db.GetInt32(eaDepreciationSelect2, 5, m__DepreciationPeriodIsNull)
		      m_DepreciationCurrentValue = dsDefault.Db.GetDecimal(eaDepreciationSelect2, 6, m__DepreciationCurrentValueIsNull)
		      m_DepreciationLastDepreciationDate = dsDefault.Db.GetDateTime(eaDepreciationSelect2, 7, m__DepreciationLastDepreciationDateIsNull)
		      m_AssetID = dsDefault.Db.GetInt64(eaDepreciationSelect2, 8, m__AssetIDIsNull)

            roweaDepreciation = vwDepreciationByAssetNoSet.eaDepreciation.NeweaDepreciationRow()
            ' IIf writes DBNull for NULL columns instead of the value the getter returned.
            roweaDepreciation("DepreciationPurchaseOrder") = IIf(m__DepreciationPurchaseOrderIsNull, DBNull.Value, m_DepreciationPurchaseOrder)
             roweaDepreciation("DepreciationPurchaseDate") = IIf(m__DepreciationPurchaseDateIsNull, DBNull.Value, m_DepreciationPurchaseDate)
             roweaDepreciation("DepreciationPurchaseCost") = IIf(m__DepreciationPurchaseCostIsNull, DBNull.Value, m_DepreciationPurchaseCost)
             roweaDepreciation("DepreciationSalvageValue") = IIf(m__DepreciationSalvageValueIsNull, DBNull.Value, m_DepreciationSalvageValue)
             roweaDepreciation("DepreciationID") = IIf(m__DepreciationIDIsNull, DBNull.Value, m_DepreciationID)
             roweaDepreciation("DepreciationPeriod") = IIf(m__DepreciationPeriodIsNull, DBNull.Value, m_DepreciationPeriod)
             roweaDepreciation("DepreciationCurrentValue") = IIf(m__DepreciationCurrentValueIsNull, DBNull.Value, m_DepreciationCurrentValue)
             roweaDepreciation("DepreciationLastDepreciationDate") = IIf(m__DepreciationLastDepreciationDateIsNull, DBNull.Value, m_DepreciationLastDepreciationDate)
             AddRowEadepreciation

             row = row + 1
             ' Advances the reader; HasMoreRows turns False after the last record and ends the
             ' loop.
             cmeaDepreciationSelect2.HasMoreRows = eaDepreciationSelect2.Read
      End While


         eaDepreciationSelect2.Close()
		' Releases the DataStore once reading is done.
		Cleanup

   		End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

   	  ''' <summary>
   	  ''' AcceptChanges leaves each loaded row Unchanged, so the data set does not report these rows
   	  ''' as pending inserts.
   	  ''' </summary>
   	  Private Sub AddRowEadepreciation()
      	     vwDepreciationByAssetNoSet.eaDepreciation.AddeaDepreciationRow(roweaDepreciation)
             roweaDepreciation.AcceptChanges()
	  End Sub
 	
	''' <summary>
	''' Setting Filter keeps the raw condition for the getter and stores
	''' QueryHelper.AddFilterString's result, which executePrivate inserts after WHERE.
	''' </summary>
	Public Property Filter() As String Implements IvwDepreciationByAssetNoDataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set 
			filterCondition = Value
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property
Private Sub Init_order_Eadepreciation()
   Order = New ArrayList
   Order.Add(New vwDepreciationByAssetNoDataAdapter.OrderAttribute(vwDepreciationByAssetNoDataAdapter.Attribute.AssetID , True))

End Sub

  ''' <summary>
  ''' One sort key: the chosen column, its direction, and the SQL text GetOrderString emits for it.
  ''' </summary>
  Public Class OrderAttribute

		  Public OrderAttributeName As vwDepreciationByAssetNoDataAdapter.Attribute
		  Public OrderAttributeAscending As Boolean
		  Public OrderAttributeString As String

		  Public Sub New(ByVal attributeName As vwDepreciationByAssetNoDataAdapter.Attribute, ByVal ascending As Boolean)
			  Me.OrderAttributeName = attributeName
			  Me.OrderAttributeAscending = ascending
			  ' The SQL text is looked up in attributeNames by the enum's ordinal.
			  Me.OrderAttributeString = attributeNames(CType(OrderAttributeName, Integer))

		  End Sub

   ''' <summary>
   ''' The single-argument form defaults to ascending.
   ''' </summary>
   Public Sub New(ByVal attributeName As vwDepreciationByAssetNoDataAdapter.Attribute)
         OrderAttributeName = attributeName
         OrderAttributeAscending = True
      OrderAttributeString = attributeNames(CType(OrderAttributeName, Integer))

   End Sub
 
End Class
''' <summary>
''' Ordinals index attributeNames, so the member order must match that array.
''' </summary>
Public Enum Attribute
   AssetID
   DepreciationPurchaseOrder
   DepreciationPurchaseDate
   DepreciationPurchaseCost
   DepreciationSalvageValue
   DepreciationID
   DepreciationPeriod
   DepreciationCurrentValue
   DepreciationLastDepreciationDate
End Enum

''' <summary>
''' Returns the SQL column text for an attribute, e.g. AssetID gives TM1.[AssetID].
''' </summary>
Public Shared Function GetAttributeName(ByVal attributeValue as vwDepreciationByAssetNoDataAdapter.Attribute) as String
   GetAttributeName = attributeNames(CType(attributeValue,Integer))
End Function

   ''' <summary>
   ''' Resets the per-fill state before each Fill or FillPage and, when no Transaction is set, takes
   ''' the one stored in the thread's named data slot.
   ''' </summary>
   Private Sub Initialize
   
    resourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

      	AV8intAsse = 0 
           scmdbuf = "" 
         m_WhereString = "" 
         m_RecordCount = 0 
         sWhereSep = "" 
         m__DepreciationPurchaseOrderIsNull = False 
         m_DepreciationPurchaseOrder = "" 
         m__DepreciationPurchaseDateIsNull = False 
         m_DepreciationPurchaseDate = New Date() 
         m__DepreciationPurchaseCostIsNull = False 
         m_DepreciationPurchaseCost = 0 
         m__DepreciationSalvageValueIsNull = False 
         m_DepreciationSalvageValue = 0 
         m__DepreciationIDIsNull = False 
         m_DepreciationID = 0 
         m__DepreciationPeriodIsNull = False 
         m_DepreciationPeriod = 0 
         m__DepreciationCurrentValueIsNull = False 
         m_DepreciationCurrentValue = 0 
         m__DepreciationLastDepreciationDateIsNull = False 
         m_DepreciationLastDepreciationDate = New Date() 
         m__AssetIDIsNull = False 
         m_AssetID = 0 
      if Transaction is Nothing then
 'First time: Search in TLS
      Transaction = System.Threading.Thread.GetData (System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
 End if

   End Sub

 End Class
