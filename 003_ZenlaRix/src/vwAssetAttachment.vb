Imports Deklarit.Data

'''Detta är en fil som är associerad med en databas-tabell och är sk dataadapter. 
'''Filen innehåller data- och affärslogiken i RAD. All kod i denna fil återskapas vid varje generering från AppGen och får ej editeras.
'''Se FörklaringAppgenVsRAD.txt och UtökaAppgensFunktionalitet.txt.
'''
''' <summary>
''' Read-only adapter that fills the eaAssetAttachment table of vwAssetAttachmentDataSet with the
''' attachments of one asset. It joins xAttachmentType to get the type description. Update always
''' throws, so nothing is written back through this class.
''' </summary>
Public Class vwAssetAttachmentDataAdapter
	Implements System.Data.IDataAdapter, IvwAssetAttachmentDataAdapter

	''' <summary>
	''' Target of the current fill. Each Fill and FillPage sets it before executePrivate runs,
	''' because executePrivate adds its rows here.
	''' </summary>
	Dim vwAssetAttachmentSet As vwAssetAttachmentDataSet
	
	Private daCurrentTransaction As System.Data.IDbTransaction
		
	Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList
    Private fillDataParameters() As System.Data.Common.DbParameter

	Dim roweaAssetAttachment As vwAssetAttachmentDataSet.eaAssetAttachmentRow

	Dim AV8intAsse As Integer
    Dim m_RecordCount As Integer
	Dim m_AssetAttachmentID As Long
	Dim m_AssetID As Long
	Dim m_AttachmentTypeID As Long
	Dim scmdbuf As String
    Dim m_WhereString As String
	Dim sWhereSep As String
    Dim m__AssetAttachmentIDIsNull As Boolean
    Dim m__AssetIDIsNull As Boolean
    Dim m__AssetAttachmentFileNameIsNull As Boolean
    Dim m__AttachmentTypeDescriptionIsNull As Boolean
    Dim m__AttachmentTypeIDIsNull As Boolean

	Dim m_AssetAttachmentFileName As String
	Dim m_AttachmentTypeDescription As String
	Private dsDefault As Deklarit.Data.DataStore

    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    '' Connections

    Private connDefault As Deklarit.Data.ReadWriteConnection

    '' Retrieval commands
	
	Private cmeaAssetAttachmentSelect1 As Deklarit.Data.ReadWriteCommand
	Private eaAssetAttachmentSelect1 As System.Data.IDataReader
	
	Private cmeaAssetAttachmentSelect2 As Deklarit.Data.ReadWriteCommand
	Private eaAssetAttachmentSelect2 As System.Data.IDataReader

    ''' <summary>
    ''' Detta är ett enum som definierar attributen.
    ''' </summary>
    Public Enum Attribute
		''' <summary>
		''' These values index attributeNames, so their order must match that array: 0 is
		''' TM1.[AssetAttachmentID] and 3 is T2.[AttachmentTypeDescription]. GetAttributeName and
		''' OrderAttribute rely on it.
		''' </summary>
		AssetAttachmentID = 0
		AssetID = 1
		AssetAttachmentFileName = 2
        AttachmentTypeDescription = 3
    End Enum

    ''' <summary>
    ''' Detta är en statisk array som innehåller attributens namn.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"TM1.[AssetAttachmentID]", "TM1.[AssetID]", "TM1.[AssetAttachmentFileName]", "T2.[AttachmentTypeDescription]"}

    ''' <summary>
    ''' Detta är en klass som definierar ordningen sammansatta av attributet och vilken ordning.
    ''' </summary>
    Public Class OrderAttribute
        
        ''' <summary>
        ''' Attribut
        ''' </summary>
        Public OrderAttributeName As Attribute
        
        ''' <summary>
        ''' Anger om attributet skall användas i stigande ordning (True) eller fallande (False).
        ''' </summary>
        Public OrderAttributeAscending As Boolean
        
        ''' <summary>
        ''' Den genererade strängen för attributet.
        ''' </summary>
        Public OrderAttributeString As String
        
        ''' <summary>
        ''' Konstruktor som har attribut och ordning som parametrar.
        ''' </summary>
        ''' <param name="orderAttributeName">Attribut</param>
        ''' <param name="orderAttributeAscending">True=används i stigande ordning, False används i fallande</param>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The SQL name is resolved once here. Changing OrderAttributeName afterwards does not
            ' update OrderAttributeString, and GetOrderString reads only the string.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Konstruktor som endast har attribut som parameter.
        ''' Sätter ordningen till stigande (ascending).
        ''' </summary>
        ''' <param name="orderAttributeName">Attributnamn</param>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    ''' <summary>
    ''' Order starts as AssetID ascending, and both order strings are built from it here. Fill and
    ''' FillPage rebuild them, so changes made to Order later still take effect.
    ''' </summary>
    Public Sub New()
		' The store uses the SQL Server handler with the SqlClient provider. The transaction slot
		' name is the same one Initialize reads from the thread.
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", ZenlaRix.Configuration.ConnectionString, ZenlaRix.DeklaritTransaction.TransactionSlotName)
        Init_order_Eaassetattachment()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' Egenskap som anger den aktiva transaktionen.
    ''' </summary>
    ''' <value>Transaktion</value>
    ''' <returns>Transaktion</returns>
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
	
    ''' <summary>
    ''' Egenskap (property) som returnerar lista av ordning sammansatta av attribut och hur ordningen används (stigande eller fallande)
    ''' För att sätta ordning använder man denna egenskap innan man fyllt (Fill/FillPage) kolllektionen.
    ''' </summary>
    ''' <value>ArrayList med objekt av klassen ordning</value>
    ''' <returns>ArrayList med objekt av klassen ordning</returns>
    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Shared metod (funktion) som sammanställer ordningen till en sql-sats.
    ''' </summary>
    ''' <param name="ListOrder">ArrayList med objekt av klassen ordning</param>
    ''' <param name="AscendingOrder">True=stigande, False=fallande</param>
    ''' <returns>Returnerar sql-satsen</returns>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        ' Worked example: Order = {AssetID ascending} with AscendingOrder True gives " ORDER BY
        ' TM1.[AssetID]", and with False gives " ORDER BY  TM1.[AssetID] DESC". Adding
        ' AssetAttachmentFileName descending, True gives " ORDER BY  TM1.[AssetID],
        ' TM1.[AssetAttachmentFileName] DESC".
        Dim OrderString As String : OrderString = ""
        Dim logOrder As OrderAttribute
        Dim orderPrefix As String

        orderPrefix = ""
		
		' An empty list yields an empty string, so no ORDER BY clause is emitted. ListOrder must
		' not be Nothing, or Count throws.
		If Not ListOrder.Count = 0 Then
			orderPrefix = " ORDER BY "
		End If
		
        Dim enumOrder As IEnumerator = ListOrder.GetEnumerator()
		Do While enumOrder.MoveNext
			' DirectCast throws InvalidCastException if the list holds anything other than this
			' class's OrderAttribute.
			logOrder =
				DirectCast(enumOrder.Current, OrderAttribute)
			
			' AscendingOrder False inverts every entry, so an ascending attribute gets DESC and a
			' descending one loses it. This is how reverseOrderString is built from the same list.
			If logOrder.OrderAttributeAscending = AscendingOrder Then
                OrderString = OrderString & orderPrefix & " " & logOrder.OrderAttributeString
            Else
                OrderString = OrderString & orderPrefix & " " & logOrder.OrderAttributeString & " DESC"
            End If
            orderPrefix = ", "
		Loop

        Return OrderString
    End Function

    ''' <summary>
    ''' Egenskap som returnerar MissingMappingAction.
    ''' </summary>
    ''' <value>MissingMappingAction</value>
    ''' <returns>MissingMappingAction</returns>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			' The setter is ignored; this property always reports Passthrough.
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
    End Property

    ''' <summary>
    ''' Egenskap som returnerar MissingSchemaAction.
    ''' </summary>
    ''' <value>MissingSchemaAction</value>
    ''' <returns>MissingSchemaAction</returns>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			' The setter is ignored; this property always reports Ignore.
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
    End Property

    ''' <summary>
    ''' Egenskap som returnerar TableMappings.
    ''' </summary>
    ''' <value>TableMappings</value>
    ''' <returns>TableMappings</returns>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			' A new empty collection is returned on every call, so mappings added to it are not
			' kept.
			Return New System.Data.Common.DataTableMappingCollection()
		End Get
    End Property

    ''' <summary>
    ''' Anmärkningar: Metoden returnerar DataSet-tabellerna i en ny array.
    ''' </summary>
    ''' <param name="DataSet">DataSet.</param>
    ''' <param name="SchemaType">SchemaType.</param>
    ''' <returns>DataTable [] av Schematyp.</returns>
    Public Overridable Function FillSchema(ByVal DataSet As System.Data.DataSet, ByVal SchemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim retTables(DataSet.Tables.Count - 1) As System.Data.DataTable

		DataSet.Tables.CopyTo(retTables, 0)
		Return retTables
    End Function
		

    ''' <summary>
    ''' Metod som ej är implementerad i denna DataAdapter.
    ''' </summary>
    ''' <param name="dataSet">Dataset.</param>
    ''' <returns>Alltid InvalidOperationException.</returns>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
		' Always throws, since this adapter only reads.
		Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' Metod som returnerar alla parametrar som är definierade för Fill.
    ''' </summary>
    ''' <returns>Returnerar alla parametrar som är definierade för Fill.</returns>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' Created once on first use and reused afterwards. It holds a single Int32 parameter named
        ' intAssetID with no value set.
        If IsNothing(fillDataParameters) Then
            Dim param1 As System.Data.Common.DbParameter
            param1 = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
            param1.ParameterName = "intAssetID" : param1.DbType = DbType.Int32
            fillDataParameters = New System.Data.Common.DbParameter() {param1}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Sätter värdet på parametrarna i fillDataParameters.
    ''' </summary>
    ''' <param name="intAssetID">Parameter</param>
    Private Sub SetFillParameters(ByVal intAssetID As Integer)
        If IsNothing(fillDataParameters) Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = intAssetID
    End Sub

    ''' <summary>
	''' Denna Fill-metod används av en riktig klient.
    ''' </summary>
    ''' <param name="dataSet">DataSet.</param>
    ''' <param name="intAssetID">parameter.</param>
    ''' <returns>Ingenting</returns>
    Public Overloads Overridable Function Fill(ByVal dataSet As vwAssetAttachmentDataSet, ByVal intAssetID As Integer) As Integer Implements IvwAssetAttachmentDataAdapter.Fill
		'' This function will most likely be called from client code.
		'' Perform any extra initialization that is required in a client environment
		Initialize()
		' The connection is taken after Initialize, so it joins any transaction Initialize picked
		' up from the thread slot.
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwAssetAttachmentSet = dataSet
        SetFillParameters(intAssetID)
        AV8intAsse = intAssetID
        ' Rebuilt on each fill so the current Order list is used, not the one present at
        ' construction.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
		Try
			' startRow 0 with maxRows -1 means no paging: every matching row is read.
			executePrivate(0, -1)
		Finally
			' Runs even when the query throws.
			Cleanup()
		End Try
        ' Always returns 0, not the number of rows read; use GetRecordCount for a count.
        Return 0
    End Function

    ''' <summary>
    ''' Denna FillPage-metod används av en riktig klient.
    ''' </summary>
    ''' <param name="dataSet">DataSet.</param>
    ''' <param name="intAssetID">parameter.</param>
    ''' <param name="startRow">StartRow.</param>
    ''' <param name="maxRows">Maxrader.</param>
    ''' <returns>Ingenting</returns>
    Public Overloads Overridable Function FillPage(ByVal dataSet As vwAssetAttachmentDataSet, ByVal intAssetID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetAttachmentDataAdapter.FillPage
        '' This function will most likely be called from client code.
        '' Perform any extra initialization that is required in a client environment
        Initialize()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        vwAssetAttachmentSet = dataSet
        SetFillParameters(intAssetID)
        AV8intAsse = intAssetID
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        Try
            ' startRow is a zero-based offset and maxRows the page size.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
	''' Denna GetRecordCount-metod används av en riktig klient.
    ''' </summary>
    ''' <param name="intAssetID">parameter.</param>
    ''' <returns>Antalet poster för metoden</returns>
    Public Overridable Function GetRecordCount(ByVal intAssetID As Integer) As Integer Implements IvwAssetAttachmentDataAdapter.GetRecordCount
		Try
            SetFillParameters(intAssetID)
            ' The count query applies only the asset condition, not Filter or Order.
            Return GetInternalRecordCount(intAssetID)
		Finally
			Cleanup()
		End Try
	End Function
	
	Private Function GetInternalRecordCount(ByVal intAssetID As Integer) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim WhereString As String : WhereString = " WHERE T1.[AssetID] = @intAssetID"
        scmdbuf = "SELECT COUNT(*) FROM ([eaAssetAttachment] T1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = T1.[AttachmentTypeID])" & WhereString & "  "
        cmeaAssetAttachmentSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' @intAssetID does not get a second one.
        If cmeaAssetAttachmentSelect1.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetAttachmentSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intAssetID", DbType.Int32))
        End If
        cmeaAssetAttachmentSelect1.SetParameter(0, intAssetID)
        cmeaAssetAttachmentSelect1.ErrorMask = cmeaAssetAttachmentSelect1.ErrorMask Or Deklarit.Data.ErrorMask.Lock
        eaAssetAttachmentSelect1 = cmeaAssetAttachmentSelect1.FetchData()
        ' A null result is read as 0.
        If eaAssetAttachmentSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = eaAssetAttachmentSelect1.GetInt32(0)
        End If
		eaAssetAttachmentSelect1.Close()
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' Fill-metod för ett DataSet.
    ''' </summary>
    ''' <param name="dataSet">Dataset.</param>
    ''' <returns>Ingenting.</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IvwAssetAttachmentDataAdapter.Fill
        ' A typed data set is filled directly. Any other DataSet gets a temporary typed set that
        ' is filled and then merged in, so the caller's set receives the eaAssetAttachment table
        ' and rows through Merge.
        vwAssetAttachmentSet = TryCast(dataSet, vwAssetAttachmentDataSet)
        If Not vwAssetAttachmentSet Is Nothing Then
            Return Me.Fill(vwAssetAttachmentSet)
        Else
            vwAssetAttachmentSet = New vwAssetAttachmentDataSet
            Me.Fill(vwAssetAttachmentSet)
            dataSet.Merge(vwAssetAttachmentSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' FillPage-metod för ett DataSet.
    ''' </summary>
    ''' <param name="dataSet">DataSet.</param>
    ''' <param name="startRow">StartRow.</param>
    ''' <param name="maxRows">Maxrader.</param>
    ''' <returns>Ingenting.</returns>
    Public Overridable Overloads Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetAttachmentDataAdapter.FillPage
        vwAssetAttachmentSet = TryCast(dataSet, vwAssetAttachmentDataSet)
        If Not vwAssetAttachmentSet Is Nothing Then
            Return Me.FillPage(vwAssetAttachmentSet, startRow, maxRows)
        Else
            vwAssetAttachmentSet = New vwAssetAttachmentDataSet
            Me.FillPage(vwAssetAttachmentSet, startRow, maxRows)
            dataSet.Merge(vwAssetAttachmentSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Fill-metod som använder värdet i fillDataParameters.
    ''' </summary>
    ''' <param name="dataSet">DataSet.</param>
    ''' <returns>Ingenting.</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As vwAssetAttachmentDataSet) As Integer Implements IvwAssetAttachmentDataAdapter.Fill
        ' The asset ID comes from the first fill parameter through its string form. Its Value must
        ' hold an integer, because a parameter with no value throws here.
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
        Else
            ' Without fill parameters there is no asset ID to query by, so this overload throws.
            Throw New System.ArgumentException()
        End If
        Return 0
    End Function

    ''' <summary>
    ''' FillPage-metod som använder värdet i fillDataParameters.
    ''' </summary>
    ''' <param name="dataSet">DataSet.</param>
    ''' <param name="startRow">startrad.</param>
    ''' <param name="maxRows">Maxrader.</param>
    ''' <returns>Ingenting.</returns>
    Public Overridable Overloads Function FillPage(ByVal dataSet As vwAssetAttachmentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwAssetAttachmentDataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), startRow, maxRows)
        Else
            Throw New System.ArgumentException()
        End If
        Return 0
    End Function

    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim i_Rows As Integer

        ' filterString is inserted as it stands in front of the asset condition. Until Filter is
        ' set it is Nothing and adds nothing.
        m_WhereString = " WHERE " & filterString & "  TM1.[AssetID] = @intAssetID"
        ' A negative maxRows means no limit; Fill passes -1.
        If maxRows >= 0 Then
            ' The first page only needs TOP n, so no row numbering is used. maxRows 0 returns no
            ' rows.
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[AssetAttachmentID], TM1.[AssetID], TM1.[AssetAttachmentFileName], T2.[AttachmentTypeDescription], TM1.[AttachmentTypeID]  FROM ([eaAssetAttachment] TM1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = TM1.[AttachmentTypeID])" & m_WhereString & orderString & ""
            Else
                If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' Later pages number the rows with ROW_NUMBER over orderString and keep rows
                ' startRow + 1 to startRow + maxRows. For example, startRow 20 and maxRows 10 give
                ' BETWEEN 21 AND 30. SQL Server requires an ORDER BY inside OVER, so Order must
                ' hold at least one entry whenever startRow is above 0. The sum is checked Integer
                ' arithmetic and throws OverflowException past Integer.MaxValue.
                scmdbuf = " SELECT * FROM ( SELECT  TM1.[AssetAttachmentID], TM1.[AssetID], TM1.[AssetAttachmentFileName], T2.[AttachmentTypeDescription], TM1.[AttachmentTypeID], ROW_NUMBER() OVER  ( " & orderString & " ) AS DK_PAGENUM   FROM ([eaAssetAttachment] TM1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = TM1.[AttachmentTypeID]) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT TM1.[AssetAttachmentID], TM1.[AssetID], TM1.[AssetAttachmentFileName], T2.[AttachmentTypeDescription], TM1.[AttachmentTypeID]" & " FROM ([eaAssetAttachment] TM1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = TM1.[AttachmentTypeID])" & m_WhereString & orderString & " "
        End If

        cmeaAssetAttachmentSelect2 = connDefault.GetCommand(scmdbuf, False)
        If cmeaAssetAttachmentSelect2.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetAttachmentSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intAssetID", System.Data.DbType.Int32))
        End If
        ' Bound from AV8intAsse, which Fill and FillPage set before calling this method.
        cmeaAssetAttachmentSelect2.SetParameter(0, AV8intAsse)
        cmeaAssetAttachmentSelect2.ErrorMask = cmeaAssetAttachmentSelect2.ErrorMask Or Deklarit.Data.ErrorMask.Lock
        ' No Read is called before the first pass. HasMoreRows as left by FetchData decides
        ' whether a first row is processed, and inside the loop it is refreshed from Read.
        eaAssetAttachmentSelect2 = cmeaAssetAttachmentSelect2.FetchData()
        i_Rows = 0
        ' With maxRows -1 the count never matches, so reading stops only when rows run out. With
        ' paging, the SQL already limits the rows and this is a second bound.
        Do While cmeaAssetAttachmentSelect2.HasMoreRows AndAlso i_Rows <> maxRows
            ' Ordinals 0 to 4 follow the SELECT list order above, so changing that list means
            ' changing these. Each IsNull flag is set by the read of its column.
            m_AssetAttachmentID = dsDefault.Db.GetInt64(eaAssetAttachmentSelect2, 0, m__AssetAttachmentIDIsNull)
            m_AssetID = dsDefault.Db.GetInt64(eaAssetAttachmentSelect2, 1, m__AssetIDIsNull)
            m_AssetAttachmentFileName = dsDefault.Db.GetString(eaAssetAttachmentSelect2, 2, m__AssetAttachmentFileNameIsNull)
            m_AttachmentTypeDescription = dsDefault.Db.GetString(eaAssetAttachmentSelect2, 3, m__AttachmentTypeDescriptionIsNull)
            m_AttachmentTypeID = dsDefault.Db.GetInt64(eaAssetAttachmentSelect2, 4, m__AttachmentTypeIDIsNull)
            m_AttachmentTypeDescription = dsDefault.Db.GetString(eaAssetAttachmentSelect2, 3, m__AttachmentTypeDescriptionIsNull)

            roweaAssetAttachment = vwAssetAttachmentSet.eaAssetAttachment.NeweaAssetAttachmentRow()
            ' Null columns become DBNull in the row. IIf evaluates both branches, which is
            ' harmless here because both are plain values.
            roweaAssetAttachment.Item("AssetAttachmentID") = IIf(m__AssetAttachmentIDIsNull, System.Convert.DBNull, m_AssetAttachmentID)
            roweaAssetAttachment.Item("AssetID") = IIf(m__AssetIDIsNull, System.Convert.DBNull, m_AssetID)
            roweaAssetAttachment.Item("AssetAttachmentFileName") = IIf(m__AssetAttachmentFileNameIsNull, System.Convert.DBNull, m_AssetAttachmentFileName)
            roweaAssetAttachment.Item("AttachmentTypeDescription") = IIf(m__AttachmentTypeDescriptionIsNull, System.Convert.DBNull, m_AttachmentTypeDescription)
            Me.AddRowEaassetattachment()
            
            i_Rows = i_Rows + 1
            cmeaAssetAttachmentSelect2.HasMoreRows = eaAssetAttachmentSelect2.Read
        Loop
        eaAssetAttachmentSelect2.Close()
		Cleanup()
    End Sub


    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    Private Sub AddRowEaassetattachment()
        vwAssetAttachmentSet.eaAssetAttachment.AddeaAssetAttachmentRow(roweaAssetAttachment)
        ' Accepting the row leaves loaded data in the Unchanged state, so GetChanges does not
        ' report it as added.
        roweaAssetAttachment.AcceptChanges()
    End Sub
		
		
    ''' <summary>
    ''' Egenskap (property) som används för att sätta värde på datafiltret.
    ''' För att sätta värde använder man denna egenskap innan man fyller kolflektionen.
    ''' </summary>
    ''' <value>Sql-punktvärdeuttryck. ex: Column = 0</value>
    ''' <returns>string</returns>
    Public Property Filter() As String Implements IvwAssetAttachmentDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The SQL fragment is derived once when Filter is set, and the getter returns the raw
            ' condition. Set it before filling.
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Initsierar ordningskriteriet för denna klass.
    ''' Berör ej programmering.
    ''' </summary>
    Private Sub Init_order_Eaassetattachment()
        Dim logOrder As OrderAttribute
        ' Replaces any existing list with the default sort, AssetID ascending.
        Order = New System.Collections.ArrayList
        logOrder = New OrderAttribute(Attribute.AssetID, True)
        Order.Add(logOrder)
    End Sub

    ''' <summary>
    ''' Shared metod som hämtar SQL standardnamnet för det attribut som anges i parametern.
    ''' Det görs genom att indexera en ordnad array som innehåller attributnamnen.
    ''' </summary>
    ''' <param name="attribute">Attributnamn, en Enumtyp</param>
    ''' <returns>SQL benämningen (men utan AS-attributnamn) av det begärda attributnamnet.</returns>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' Values outside 0 to 3 throw IndexOutOfRangeException.
        Return attributeNames(attribute)
    End Function
		
	''' <summary>
    ''' Initialisatins-metod.
    ''' </summary>
    Private Sub Initialize()
        '' Laddar resource manager för fel-logik till första instans av resource manager.
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables",
                System.Reflection.Assembly.GetExecutingAssembly)

		' Per-call state is cleared before each fill; the asset ID is set again by the caller
		' right after.
		AV8intAsse = 0
        scmdbuf = ""
        m_WhereString = ""
		m_RecordCount = 0
		sWhereSep = ""

		m__AssetAttachmentIDIsNull = False
        m_AssetAttachmentID = 0
        m__AssetIDIsNull = False
        m_AssetID = 0
        m__AssetAttachmentFileNameIsNull = False
        m_AssetAttachmentFileName = ""
        m__AttachmentTypeDescriptionIsNull = False
        m_AttachmentTypeDescription = ""
        m__AttachmentTypeIDIsNull = False
        m_AttachmentTypeID = 0

		' A transaction set explicitly takes precedence. Otherwise the one stored in the thread's
		' named data slot is used, and it then stays on this instance for later calls.
		If Transaction Is Nothing Then
			Transaction = System.Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName))
		End If
    End Sub
		
End Class

''' <summary>
''' Detta är en fil som är associerad med en databas-tabell och är sk dataadapter. 
''' Filen innehåller data- och affärslogiken i RAD. All kod i denna fil återskapas vid varje generering från AppGen och får ej editeras.
''' Se FörklaringAppgenVsRAD.txt och UtökaAppgensFunktionalitet.txt.
''' </summary>
Public Class vwAssetAttachmentDataReader
    Implements IDisposable

    ''' <summary>
    ''' Forward-only counterpart to the adapter's unpaged Fill, using the same join, filter and
    ''' ordering. Open hands back a live IDataReader, and the reader, connection and store stay open
    ''' until Close or Dispose is called on this object.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
		
	Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim m_Disposed As Boolean
    Dim m_Closed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As ReadWriteConnection
    Private cmeaAssetAttachmentSelect3 As Deklarit.Data.ReadWriteCommand
    Private eaAssetAttachmentSelect3 As System.Data.IDataReader

    ''' <summary>
    ''' Detta är ett enum som definierar attributen.
    ''' </summary>
    Public Enum Attribute
		AssetAttachmentID = 0
		AssetID = 1
		AssetAttachmentFileName = 2
        AttachmentTypeDescription = 3
    End Enum

    ''' <summary>
    ''' Detta är en statisk array som innehåller attributens namn.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"TM1.[AssetAttachmentID]", "TM1.[AssetID]", "TM1.[AssetAttachmentFileName]", "T2.[AttachmentTypeDescription]"}

    ''' <summary>
    ''' Detta är en klass som definierar ordningen sammansatta av attributet och vilken ordning.
    ''' </summary>
    Public Class OrderAttribute
        
        ''' <summary>
        ''' Attribut
        ''' </summary>
        Public OrderAttributeName As Attribute
        
        ''' <summary>
        ''' Anger om attributet skall användas i stigande ordning (True) eller fallande (False).
        ''' </summary>
        Public OrderAttributeAscending As Boolean
        
        ''' <summary>
        ''' Den genererade strängen för attributet.
        ''' </summary>
        Public OrderAttributeString As String
        
        ''' <summary>
        ''' Konstruktor som har attribut och ordning som parametrar.
        ''' </summary>
        ''' <param name="orderAttributeName">Attribut</param>
        ''' <param name="orderAttributeAscending">True=används i stigande ordning, False används i fallande</param>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Konstruktor som endast har attribut som parameter.
        ''' Sätter ordningen till stigande (ascending).
        ''' </summary>
        ''' <param name="orderAttributeName">Attributnamn</param>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    ''' <summary>
    ''' Konstruktor.
    ''' </summary>
    Public Sub New()
		' No store is created here. init_reader creates a new one on every Open.
		Init_order_Eaassetattachment()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    ''' <summary>
    ''' Initsierar reader.
    ''' </summary>
    Private Sub init_reader()
		Initialize()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
		' The store is created after Initialize has taken any thread transaction, so
		' GetReadWriteConnection in Open can join it.
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", ZenlaRix.Configuration.ConnectionString, ZenlaRix.DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
		' Open sets m_Closed to False immediately after this.
		m_Closed = True
    End Sub

    ''' <summary>
    ''' Egenskap som anger den aktiva transaktionen.
    ''' </summary>
    ''' <value>Transaktion</value>
    ''' <returns>Transaktion</returns>
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
	''' Denna Open-metod används av en riktig klient.
    ''' </summary>
    ''' <param name="intAssetID">Parameter 1</param>
    ''' <returns>Ingenting</returns>
    Public Function Open(ByVal intAssetID As Integer) As System.Data.IDataReader
		init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' Same filter and asset condition as the adapter's fill, with no paging; orderString still
        ' applies.
        m_WhereString = " WHERE " & filterString & "  TM1.[AssetID] = @intAssetID"
        scmdbuf = "SELECT TM1.[AssetAttachmentID], TM1.[AssetID], TM1.[AssetAttachmentFileName], T2.[AttachmentTypeDescription], TM1.[AttachmentTypeID] FROM ([eaAssetAttachment] TM1 INNER JOIN [xAttachmentType] T2 ON T2.[AttachmentTypeID] = TM1.[AttachmentTypeID])" & m_WhereString & " " & orderString & "  "
        cmeaAssetAttachmentSelect3 = connDefault.GetCommand(scmdbuf, False)
        If cmeaAssetAttachmentSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetAttachmentSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@intAssetID", System.Data.DbType.Int32))
        End If
        cmeaAssetAttachmentSelect3.SetParameter(0, intAssetID)
        cmeaAssetAttachmentSelect3.ErrorMask = cmeaAssetAttachmentSelect3.ErrorMask Or Deklarit.Data.ErrorMask.Lock
        ' Inside a transaction the reader uses CommandBehavior.Default, so closing the reader
        ' leaves the shared connection open. Otherwise the behavior comes from configuration.
        eaAssetAttachmentSelect3 = cmeaAssetAttachmentSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        ' The caller must call Close or Dispose on this object, not only on the returned reader,
        ' so that the connection and store are released.
        Return eaAssetAttachmentSelect3
    End Function

    ''' <summary>
    ''' Dispose-metod som stänger reader.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs once per Open. The nested Finally blocks close the connection and dispose the store
        ' even if closing the reader throws.
        If m_Disposed = False Then
            m_Disposed = True
            Try
                If Not eaAssetAttachmentSelect3 Is Nothing Then eaAssetAttachmentSelect3.Close()
            Finally
                Try
                    If Not connDefault Is Nothing Then connDefault.Close()
                Finally
                    If Not dsDefault Is Nothing Then Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Close-metod som stänger reader.
    ''' </summary>
    Public Sub Close()
        ' Close is Dispose. A later Open resets the flags and creates a new store.
        Dispose()
    End Sub

    ''' <summary>
    ''' Egenskap (property) som returnerar lista av ordning sammansatta av attribut och hur ordningen används (stigande eller fallande)
    ''' För att sätta ordning använder man denna egenskap innan man fyllt (Fill/FillPage) kolllektionen.
    ''' </summary>
    ''' <value>ArrayList med objekt av klassen ordning</value>
    ''' <returns>ArrayList med objekt av klassen ordning</returns>
    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Shared metod (funktion) som sammanställer ordningen till en sql-sats.
    ''' </summary>
    ''' <param name="ListOrder">ArrayList med objekt av klassen ordning</param>
    ''' <param name="AscendingOrder">True=stigande, False=fallande</param>
    ''' <returns>Returnerar sql-satsen</returns>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim OrderString As String : OrderString = ""
        Dim logOrder As OrderAttribute
        Dim orderPrefix As String

        orderPrefix = ""
		
		If Not ListOrder.Count = 0 Then
			orderPrefix = " ORDER BY "
		End If
		
        Dim enumOrder As IEnumerator = ListOrder.GetEnumerator()
		Do While enumOrder.MoveNext
			logOrder =
				DirectCast(enumOrder.Current, OrderAttribute)
			
			If logOrder.OrderAttributeAscending = AscendingOrder Then
                OrderString = OrderString & orderPrefix & " " & logOrder.OrderAttributeString
            Else
                OrderString = OrderString & orderPrefix & " " & logOrder.OrderAttributeString & " DESC"
            End If
            orderPrefix = ", "
		Loop

        Return OrderString
    End Function

    ''' <summary>
    ''' Egenskap (property) som används för att sätta värde på datafiltret.
    ''' För att sätta värde använder man denna egenskap innan man fyller kolflektionen.
    ''' </summary>
    ''' <value>Sql-punktvärdeuttryck. ex: Column = 0</value>
    ''' <returns>string</returns>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Initsierar ordningskriteriet för denna klass.
    ''' Berör ej programmering.
    ''' </summary>
    Private Sub Init_order_Eaassetattachment()
        Dim logOrder As OrderAttribute
        Order = New ArrayList
        logOrder = New OrderAttribute(Attribute.AssetID, True)
        Order.Add(logOrder)
    End Sub

    ''' <summary>
    ''' Shared metod som hämtar SQL standardnamnet för det attribut som anges i parametern.
    ''' Det görs genom att indexera en ordnad array som innehåller attributnamnen.
    ''' </summary>
    ''' <param name="attribute">Attributnamn, en Enumtyp</param>
    ''' <returns>SQL benämningen (men utan AS-attributnamn) av det begärda attributnamnet.</returns>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Cleanup-metod av dsDefault.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Inittialisering av m_Disposed, m_Closed, scmdbuf och m_WhereString.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
		m_Closed = False
        scmdbuf = ""
        m_WhereString = ""
		If Transaction Is Nothing Then
			' Same rule as the adapter: an explicit Transaction wins, otherwise the thread slot's
			' transaction is used.
			Transaction = System.Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(ZenlaRix.DeklaritTransaction.TransactionSlotName))
		End If
    End Sub
		
End Class
