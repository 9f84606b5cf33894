' Loads active contacts of company 1 from SQL Server into the xContacts table of a
' vwReportsEmployeeDataSet, joined to their department and filtered by a department code
' substring, and counts the same rows. Every public Fill or FillPage overload ends in the overload
' that takes a department code. That overload resets per-row state through Initialize, opens a
' connection on the current transaction, stores the code in fillDataParameters and AV8strDepa,
' rebuilds the ORDER BY text from Order, and runs executePrivate. executePrivate builds the
' SELECT, reads each row through shared m_ fields and appends it to the dataset. The parameterless
' overloads need a department code stored first, either by an earlier call that passed one or by
' setting the Value of the parameter from GetFillParameters.
Imports System.Text
Imports System.Data.Common
Imports System.Threading

Imports Deklarit.Data
Imports Deklarit.Utils

''' <summary>
''' Implements IDataAdapter for reading only: the mapping and schema actions are fixed and Update is
''' unsupported. All per-fill state lives in instance fields, so one instance serves one fill at a
''' time.
''' </summary>
Public Class vwReportsEmployeeDataAdapter
	Implements IDataAdapter, IvwReportsEmployeeDataAdapter

	''' <summary>
	''' Target dataset of the current fill; AddRowXcontacts appends each loaded row to its xContacts
	''' table.
	''' </summary>
	Dim vwReportsEmployeeSet As vwReportsEmployeeDataSet



	''' <summary>
	''' Passed to GetReadWriteConnection; when it is Nothing at the start of Fill or FillPage,
	''' Initialize takes it from the thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction

    Public Sub New()
        ' The DataStore is bound to the SqlClient provider and the configured connection string.
        ' The default order is CompanyID ascending, so orderString starts as " ORDER BY
        ' TM1.[CompanyID]".
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Xcontacts()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

	Private filterCondition As String
	''' <summary>
	''' Text built from Filter and pasted directly after WHERE, ahead of the fixed conditions; while
	''' no Filter has been set it is Nothing, which VB's &amp; treats as empty text.
	''' </summary>
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As ArrayList

	Public Property [Order]() As ArrayList
		Get
			Return Me.orderArray
		End Get
		Set(ByVal Value As ArrayList)
			Me.orderArray = Value
		End Set
	End Property 'Order
	''' <summary>
	''' The first item is preceded by " ORDER BY ", and later items by ", ". Example: [CompanyID
	''' ascending, ContactLastName descending] with AscendingOrder True gives " ORDER BY
	''' TM1.[CompanyID],  TM1.[ContactLastName] DESC".
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim orderString As String = ""
		Dim sAddComma As String = ""

		' An empty list yields an empty string, so the query gets no ORDER BY; a list of Nothing
		' throws on Count.
		If ListOrder.Count > 0 Then
			sAddComma = " ORDER BY "
		End If

		Dim orderItem As vwReportsEmployeeDataAdapter.OrderAttribute
		For Each orderItem In ListOrder
			' DESC is added whenever an item's direction differs from AscendingOrder, so passing
			' False flips every item: an ascending CompanyID becomes "TM1.[CompanyID] DESC" and a
			' descending item loses its DESC.
			If orderItem.OrderAttributeAscending = AscendingOrder Then
				orderString = orderString & sAddComma & " " & orderItem.OrderAttributeString
			Else
				orderString = orderString & sAddComma & " " & orderItem.OrderAttributeString & " DESC"
			End If
			sAddComma = ", "
		Next

		Return orderString
	End Function

	''' <summary>
	''' A single cached parameter that holds the last department code; the parameterless Fill and
	''' FillPage overloads reuse its Value.
	''' </summary>
	Private fillDataParameters As DbParameter()

	Private rowxContacts As vwReportsEmployeeDataSet.xContactsRow


	''' <summary>
	''' Always Passthrough; the setter discards any assignment.
	''' </summary>
	Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As MissingMappingAction)
		End Set
	End Property

	''' <summary>
	''' Always Ignore; the setter discards any assignment.
	''' </summary>
	Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As MissingSchemaAction)
		End Set
	End Property

	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			' A new empty collection is returned on each call, so mappings added to it are not
			' kept.
			Return New DataTableMappingCollection()
		End Get
	End Property


	''' <summary>
	''' Returns the dataset's existing tables plus a fresh xContacts table without adding it to the
	''' dataset. Example: a dataset with 2 tables gives an array of 3, with xContacts at index 2.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		'Create one extra result table for the xContactsSchema. 
		Dim myTables As DataTable() = New DataTable(dataSet.Tables.Count) {}

		dataSet.Tables.CopyTo(myTables, 0)
		myTables(dataSet.Tables.Count) = New vwReportsEmployeeDataSet().xContacts

		Return myTables
	End Function


	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
		'This method is not supported for this DataAdapter.
		Throw New InvalidOperationException
	End Function

	Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			' Created once on the first call through the SqlClient factory; callers may set its
			' Value here before using a parameterless Fill.
			Dim p0 As DbParameter = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter()
			p0.ParameterName = "strDepartmentCode"
			p0.DbType = DbType.String
			fillDataParameters = New DbParameter() {p0}
		End If
		Return fillDataParameters
	End Function

	Private Sub SetFillParameters(ByVal strDepartmentCode As String)
		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If
		' Writing into the cached parameter is what lets later parameterless Fill calls reuse this
		' department code.
		fillDataParameters(0).Value = strDepartmentCode
	End Sub 'SetFillParameters

	Public Overridable Function Fill(ByVal dataSet As vwReportsEmployeeDataSet, ByVal strDepartmentCode As String) As Integer Implements IvwReportsEmployeeDataAdapter.Fill
		'Call Initialize to initialize all instance variables and resource strings.
		Initialize()
		'Call GetReadWriteConnection with Transaction property to and create command and read-write connection.
		connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' Assign the local result member to the result object passed by the user.
        vwReportsEmployeeSet = dataSet

        ' Create Fill parameters if not already set.
		SetFillParameters(strDepartmentCode)
		'Assign the input parameter values to the member variables.
		AV8strDepa = strDepartmentCode


        ' Create New ORDER BY strings
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

		' The result counts only the rows added by this call. Example: if the table already holds
		' 5 rows and the query appends 12, then 17 - 5 = 12 is returned.
		Dim rowsBefore As Integer = vwReportsEmployeeSet.xContacts.Rows.Count
		' Cleanup runs in Finally, so the DataStore is disposed even when the query or a row add
		' throws.
		Try
			'Execute the fill SQL command.
			Me.executePrivate(0, -1)
		Finally
			'Call Cleanup, which will clean up all resources used by the DataStore.
			Cleanup()
		End Try

		Return vwReportsEmployeeSet.xContacts.Rows.Count - rowsBefore
	End Function 'Fill

	Public Overridable Function FillPage(ByVal dataSet As vwReportsEmployeeDataSet, ByVal strDepartmentCode As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportsEmployeeDataAdapter.FillPage
		'Call Initialize to initialize all instance variables and resource strings.
		Initialize()
		'Call GetReadWriteConnection with Transaction property to and create command and read-write connection.
		connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' Assign the local result member to the result object passed by the user.
        vwReportsEmployeeSet = dataSet

        ' Create Fill parameters if not already set.
		SetFillParameters(strDepartmentCode)
		'Assign the input parameter values to the member variables.
		AV8strDepa = strDepartmentCode


        ' Create New ORDER BY strings
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

		Try
			'Execute the fill SQL command.
			Me.executePrivate(startRow, maxRows)
		Finally
			'Call Cleanup, which will clean up all resources used by the DataStore.
			Cleanup()
		End Try

		' Unlike Fill, this always returns 0, so callers must count the loaded rows from the
		' dataset itself.
		Return 0
    End Function 'FillPage

    ''' <summary>
    ''' Unlike Fill, this does not call Initialize, so it uses only a Transaction set explicitly and
    ''' never the one in the thread slot.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal strDepartmentCode As String) As Integer Implements IvwReportsEmployeeDataAdapter.GetRecordCount
        Try
            SetFillParameters(strDepartmentCode)
            Return GetInternalRecordCount(strDepartmentCode)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount(ByVal strDepartmentCode As String) As Integer
        'Call GetReadWriteConnection with Transaction property to and create command and read-write connection.
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' Uses the same filter and fixed conditions as executePrivate, so the count matches the
        ' rows an unpaged Fill would load.
        Dim strWhereString As String = " WHERE " & filterString & "  (TM1.[CompanyID] = 1) AND (TM1.[ContactIsActive] = 1) AND (T2.[DepartmentCode] like '%' + @strDepartmentCode + '%')"

        scmdbuf = "SELECT COUNT(*) FROM ([xContacts] TM1 INNER JOIN [xDepartment] T2 ON T2.[DepartmentID] = TM1.[DepartmentID])" & strWhereString & "  "

        ' Set up the SQL command object.
        cmxContactsSelect1 = connDefault.GetCommand(scmdbuf, False)

        ' Add the parameters to the SQL command object.
        If cmxContactsSelect1.IDbCommand.Parameters.Count = 0 Then
            ' The parameter is added only when the command has none, so a command that already
            ' carries it does not get a second one.
            cmxContactsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentCode", DbType.String, 50))
        End If
        ' Set the parameter values.
        lV8strDepa = StringUtil.PadRight(StringUtil.RTrim(strDepartmentCode), 50, "%")
        ' The code is right-trimmed and padded to the 50-character parameter size with '%'; a
        ' trailing run of % matches any text, so the padding does not narrow the LIKE match.
        ' Example: "HR" still matches any department code that contains HR.
        cmxContactsSelect1.SetParameter(0, lV8strDepa)


        ' Open the data reader.
        cmxContactsSelect1.ErrorMask = cmxContactsSelect1.ErrorMask Or ErrorMask.NotFound

        xContactsSelect1 = cmxContactsSelect1.FetchData()
        ' Read data from the data reader until all have been read.

        If xContactsSelect1.IsDBNull(0) Then
            Me.m_RecordCount = 0
        Else
            Me.m_RecordCount = xContactsSelect1.GetInt32(0)
        End If
        ' Close the data reader.
        xContactsSelect1.Close()

        Return m_RecordCount
    End Function


	''' <summary>
	''' A plain DataSet is filled through a temporary typed set and then merged. In that case the
	''' result is the number of rows loaded into the temporary set, not the number of rows the merge
	''' changed.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IvwReportsEmployeeDataAdapter.Fill
		Me.vwReportsEmployeeSet = TryCast(dataSet, vwReportsEmployeeDataSet)

		If Me.vwReportsEmployeeSet IsNot Nothing Then
			Return Me.Fill(Me.vwReportsEmployeeSet)
		Else
			Me.vwReportsEmployeeSet = New vwReportsEmployeeDataSet
			Dim rowsLoaded As Integer = Me.Fill(Me.vwReportsEmployeeSet)
			dataSet.Merge(Me.vwReportsEmployeeSet)
			Return rowsLoaded
		End If
	End Function 'IDataAdapter.Fill

	Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportsEmployeeDataAdapter.FillPage
		Me.vwReportsEmployeeSet = TryCast(dataSet, vwReportsEmployeeDataSet)

		If Me.vwReportsEmployeeSet IsNot Nothing Then
			Return Me.FillPage(Me.vwReportsEmployeeSet, startRow, maxRows)
		Else
			Me.vwReportsEmployeeSet = New vwReportsEmployeeDataSet
			Me.FillPage(Me.vwReportsEmployeeSet, startRow, maxRows)
			dataSet.Merge(Me.vwReportsEmployeeSet)
			Return 0
		End If
	End Function

	''' <summary>
	''' Throws ArgumentException when no parameter has been created yet. A parameter created through
	''' GetFillParameters but never given a Value fails on ToString instead.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As vwReportsEmployeeDataSet) As Integer Implements IvwReportsEmployeeDataAdapter.Fill
		If Not fillDataParameters Is Nothing Then
			Return Me.Fill(dataSet, fillDataParameters(0).Value.ToString)
		Else
			'Fill parameters not available.
			'IDataAdapter.Fill must be used instead.
			Throw New ArgumentException
		End If

		Return 0
    End Function


	Public Overridable Function FillPage(ByVal dataSet As vwReportsEmployeeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IvwReportsEmployeeDataAdapter.FillPage
		If Not fillDataParameters Is Nothing Then
			Me.FillPage(dataSet, fillDataParameters(0).Value.ToString, startRow, maxRows)
		Else
			'Fill parameters not available.
			'IDataAdapter.Fill must be used instead.
			Throw New ArgumentException
		End If

		Return 0
	End Function

	'Fill all result sets, output parameters, and return values by processing the fetched data readers.  
	'startRow is the row number to start reading data from in the data readers. 
	'If startRow = 0, data is loaded starting with the first available row in the result. 
	'maxRows is the row number to stop reading data from in the data readers. 
	'If maxRows = -1, data is loaded until the end of the result. 
	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		' Counts the rows read so far; compared with maxRows, it stops the loop once a page is
		' full.
		Dim rowNumber As Integer

		'Create template WHERE strings based on instance filters.

        m_WhereString = " WHERE " & filterString & "  (TM1.[CompanyID] = 1) AND (TM1.[ContactIsActive] = 1) AND (T2.[DepartmentCode] like '%' + @strDepartmentCode + '%')"

		' Picks one of three query shapes. maxRows of -1 means no limit. startRow 0 with a limit
		' uses TOP. Any other startRow numbers the rows with ROW_NUMBER over the current order and
		' keeps a window.
		If maxRows >= 0 Then
			If startRow = 0 Then
                ' Example: maxRows 10 with startRow 0 gives "SELECT TOP 10", taking the first 10
                ' rows in orderString order.
                scmdbuf = "SELECT TOP " & maxRows.ToString() & " " & " TM1.[ContactID], TM1.[ContactCode], TM1.[ContactPosition], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[ContactInitials], TM1.[ContactPhone1], TM1.[ContactPhone2], TM1.[ContactMobile], TM1.[ContactFax], TM1.[ContactEmail], TM1.[ContactNote], TM1.[ContactIsActive], TM1.[CompanyID], TM1.[DepartmentID], T2.[DepartmentCode] " & " FROM ([xContacts] TM1 INNER JOIN [xDepartment] T2 ON T2.[DepartmentID] = TM1.[DepartmentID])" & m_WhereString & orderString & ""

			Else
				'Set conditional separator string for pagination
				If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If
                ' orderString already begins with ORDER BY, so it fits inside OVER ( ). Example:
                ' startRow 20 with maxRows 10 keeps rows whose DK_PAGENUM is BETWEEN 21 AND 30.
                ' The outer SELECT * also returns DK_PAGENUM as an extra last column, which is not
                ' read.
                scmdbuf = " SELECT * FROM ( " & "SELECT " & " TM1.[ContactID], TM1.[ContactCode], TM1.[ContactPosition], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[ContactInitials], TM1.[ContactPhone1], TM1.[ContactPhone2], TM1.[ContactMobile], TM1.[ContactFax], TM1.[ContactEmail], TM1.[ContactNote], TM1.[ContactIsActive], TM1.[CompanyID], TM1.[DepartmentID], T2.[DepartmentCode], ROW_NUMBER() OVER " & " ( " & orderString & " ) AS DK_PAGENUM " & "  FROM ([xContacts] TM1 INNER JOIN [xDepartment] T2 ON T2.[DepartmentID] = TM1.[DepartmentID]) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
			End If


		Else
            ' Without a limit, every matching row is selected in orderString order.
            scmdbuf = "SELECT TM1.[ContactID], TM1.[ContactCode], TM1.[ContactPosition], TM1.[ContactFirstName], TM1.[ContactLastName], TM1.[ContactInitials], TM1.[ContactPhone1], TM1.[ContactPhone2], TM1.[ContactMobile], TM1.[ContactFax], TM1.[ContactEmail], TM1.[ContactNote], TM1.[ContactIsActive], TM1.[CompanyID], TM1.[DepartmentID], T2.[DepartmentCode]" & " FROM ([xContacts] TM1 INNER JOIN [xDepartment] T2 ON T2.[DepartmentID] = TM1.[DepartmentID])" & m_WhereString & orderString & " "
		End If

		' Set up the SQL command object.
		cmxContactsSelect2 = connDefault.GetCommand(scmdbuf, False)

		' Add the parameters to the SQL command object.
		If cmxContactsSelect2.IDbCommand.Parameters.Count = 0 Then
			' Added only when the command has no parameters yet, mirroring GetInternalRecordCount.
			cmxContactsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strDepartmentCode", DbType.String, 50))
		End If

		' Set the parameter values.
        lV8strDepa = StringUtil.PadRight(StringUtil.RTrim(AV8strDepa), 50, "%")

		' AV8strDepa was set by the calling Fill or FillPage after Initialize cleared it, so the
		' value is trimmed and padded the same way as in the count query.
		cmxContactsSelect2.SetParameter(0, lV8strDepa)

		'Execute the fill SQL command.

		' Open the data reader.
		cmxContactsSelect2.ErrorMask = cmxContactsSelect2.ErrorMask Or ErrorMask.NotFound
		' The loop reads the current row before calling Read, so it relies on FetchData leaving
		' the reader on the first row and setting HasMoreRows.
		xContactsSelect2 = cmxContactsSelect2.FetchData()

		' Read data from the data reader until all have been read.
		rowNumber = 0
		' With maxRows -1, rowNumber, which counts up from 0, never equals it, so all rows are
		' read. With a limit, the loop stops after maxRows rows even if the reader has more.
		While cmxContactsSelect2.HasMoreRows AndAlso rowNumber <> maxRows
			' Reads columns by position in the SELECT list. Column 0 (ContactID) is not read, and
			' DepartmentID and DepartmentCode are read into fields but not copied into the row.
			Me.m_ContactCode = dsDefault.Db.GetString(xContactsSelect2, 1, m__ContactCodeIsNull)

			Me.m_ContactPosition = dsDefault.Db.GetString(xContactsSelect2, 2, m__ContactPositionIsNull)

			Me.m_ContactFirstName = dsDefault.Db.GetString(xContactsSelect2, 3, m__ContactFirstNameIsNull)

			Me.m_ContactLastName = dsDefault.Db.GetString(xContactsSelect2, 4, m__ContactLastNameIsNull)

			Me.m_ContactInitials = dsDefault.Db.GetString(xContactsSelect2, 5, m__ContactInitialsIsNull)

			Me.m_ContactPhone1 = dsDefault.Db.GetString(xContactsSelect2, 6, m__ContactPhone1IsNull)

			Me.m_ContactPhone2 = dsDefault.Db.GetString(xContactsSelect2, 7, m__ContactPhone2IsNull)

			Me.m_ContactMobile = dsDefault.Db.GetString(xContactsSelect2, 8, m__ContactMobileIsNull)

			Me.m_ContactFax = dsDefault.Db.GetString(xContactsSelect2, 9, m__ContactFaxIsNull)

			Me.m_ContactEmail = dsDefault.Db.GetString(xContactsSelect2, 10, m__ContactEmailIsNull)

			Me.m_ContactNote = dsDefault.Db.GetString(xContactsSelect2, 11, m__ContactNoteIsNull)

			Me.m_ContactIsActive = dsDefault.Db.GetBoolean(xContactsSelect2, 12, m__ContactIsActiveIsNull)

			Me.m_CompanyID = dsDefault.Db.GetInt64(xContactsSelect2, 13, m__CompanyIDIsNull)

            Me.m_DepartmentID = dsDefault.Db.GetInt64(xContactsSelect2, 14, m__DepartmentIDIsNull)

			Me.m_DepartmentCode = dsDefault.Db.GetString(xContactsSelect2, 15, m__DepartmentCodeIsNull)

			Me.m_DepartmentCode = dsDefault.Db.GetString(xContactsSelect2, 15, m__DepartmentCodeIsNull)

            'Add the current row's data to the result data set.
            rowxContacts = vwReportsEmployeeSet.xContacts.NewxContactsRow

			' Each IsNull flag set by the reader decides whether DBNull or the value goes into the
			' column. IIf evaluates both branches, which is harmless here because both are plain
			' values.
			rowxContacts("ContactCode") = IIf(m__ContactCodeIsNull, Convert.DBNull, m_ContactCode)
			rowxContacts("ContactPosition") = IIf(m__ContactPositionIsNull, Convert.DBNull, m_ContactPosition)
			rowxContacts("ContactFirstName") = IIf(m__ContactFirstNameIsNull, Convert.DBNull, m_ContactFirstName)
			rowxContacts("ContactLastName") = IIf(m__ContactLastNameIsNull, Convert.DBNull, m_ContactLastName)
			rowxContacts("ContactInitials") = IIf(m__ContactInitialsIsNull, Convert.DBNull, m_ContactInitials)
			rowxContacts("ContactPhone1") = IIf(m__ContactPhone1IsNull, Convert.DBNull, m_ContactPhone1)
			rowxContacts("ContactPhone2") = IIf(m__ContactPhone2IsNull, Convert.DBNull, m_ContactPhone2)
			rowxContacts("ContactMobile") = IIf(m__ContactMobileIsNull, Convert.DBNull, m_ContactMobile)
			rowxContacts("ContactFax") = IIf(m__ContactFaxIsNull, Convert.DBNull, m_ContactFax)
			rowxContacts("ContactEmail") = IIf(m__ContactEmailIsNull, Convert.DBNull, m_ContactEmail)
			rowxContacts("ContactNote") = IIf(m__ContactNoteIsNull, Convert.DBNull, m_ContactNote)
			rowxContacts("ContactIsActive") = IIf(m__ContactIsActiveIsNull, Convert.DBNull, m_ContactIsActive)
            rowxContacts("CompanyID") = IIf(m__CompanyIDIsNull, Convert.DBNull, m_CompanyID)
			AddRowXcontacts()


            ' HasMoreRows is refreshed from Read after the row is stored, so the loop test sees
            ' whether another row exists.
            rowNumber = rowNumber + 1
            ' Fetch next row.
            cmxContactsSelect2.HasMoreRows = xContactsSelect2.Read
        End While

        ' Close the data reader.
        xContactsSelect2.Close()

        Cleanup()

    End Sub 'executePrivate

	REM Clean up the DataStore.
	REM This method is called at the end of Fill or FillPage.
	Protected Sub Cleanup()
		' Disposes the DataStore built in the constructor; each Fill, FillPage and GetRecordCount
		' calls it from Finally.
		dsDefault.Dispose()
	End Sub


    Private Sub AddRowXcontacts()
        vwReportsEmployeeSet.xContacts.AddxContactsRow(rowxContacts)
        ' Marks the added row Unchanged, so the dataset does not report loaded rows as pending
        ' inserts.
        rowxContacts.AcceptChanges()
    End Sub


	Public Property Filter() As String Implements IvwReportsEmployeeDataAdapter.Filter
		Get
			Return Me.filterCondition
		End Get
		Set(ByVal Value As String)
			Me.filterCondition = Value
			' filterString is rebuilt on every assignment and used as it stands on the next query;
			' it must leave the text so that the fixed conditions can follow it directly.
			Me.filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property 'Filter


	Private Sub Init_order_Xcontacts()
		' Resets to a single ascending CompanyID item, replacing any order set earlier.
		Me.Order = New ArrayList()
		Me.Order.Add(New vwReportsEmployeeDataAdapter.OrderAttribute(Attribute.CompanyID, True))
	End Sub 'init_order


	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		' Looks up attributeNames by the enum's value; a value outside 0 to 12 throws
		' IndexOutOfRangeException.
		Return attributeNames(attribute)
	End Function

	'Initialize all instance variables and resource strings.
	Private Sub Initialize()
		' Clears the state of the previous fill, so no value from an earlier row or call leaks
		' into the next one.
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		AV8strDepa = ""
		scmdbuf = ""
		m_WhereString = ""
		lV8strDepa = ""
		m_RecordCount = 0
		sWhereSep = ""
		m__ContactCodeIsNull = False
		m_ContactCode = ""
		m__ContactPositionIsNull = False
		m_ContactPosition = ""
		m__ContactFirstNameIsNull = False
		m_ContactFirstName = ""
		m__ContactLastNameIsNull = False
		m_ContactLastName = ""
		m__ContactInitialsIsNull = False
		m_ContactInitials = ""
		m__ContactPhone1IsNull = False
		m_ContactPhone1 = ""
		m__ContactPhone2IsNull = False
		m_ContactPhone2 = ""
		m__ContactMobileIsNull = False
		m_ContactMobile = ""
		m__ContactFaxIsNull = False
		m_ContactFax = ""
		m__ContactEmailIsNull = False
		m_ContactEmail = ""
		m__ContactNoteIsNull = False
		m_ContactNote = ""
		m__ContactIsActiveIsNull = False
		m_ContactIsActive = False
		m__CompanyIDIsNull = False
		m_CompanyID = 0
		m__DepartmentIDIsNull = False
		m_DepartmentID = 0
		m__DepartmentCodeIsNull = False
		m_DepartmentCode = ""
		' An explicitly set Transaction wins; otherwise the transaction stored under the shared
		' slot name on the current thread is used, and that may also be Nothing.
		If Transaction Is Nothing Then
			Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
		End If
	End Sub 'Initialize

	''' <summary>
	''' Indexed by Attribute, so each entry must stay at the position of its enum value. Example:
	''' ContactEmail = 9 maps to "TM1.[ContactEmail]".
	''' </summary>
	Private Shared attributeNames As String() = {"TM1.[ContactCode]", "TM1.[ContactPosition]", "TM1.[ContactFirstName]", "TM1.[ContactLastName]", "TM1.[ContactInitials]", "TM1.[ContactPhone1]", "TM1.[ContactPhone2]", "TM1.[ContactMobile]", "TM1.[ContactFax]", "TM1.[ContactEmail]", "TM1.[ContactNote]", "TM1.[ContactIsActive]", "TM1.[CompanyID]"}

	Public Enum Attribute As Integer
		ContactCode = 0
		ContactPosition = 1
		ContactFirstName = 2
		ContactLastName = 3
		ContactInitials = 4
		ContactPhone1 = 5
		ContactPhone2 = 6
		ContactMobile = 7
		ContactFax = 8
		ContactEmail = 9
		ContactNote = 10
		ContactIsActive = 11
        CompanyID = 12

    End Enum 'Attribute
	''' <summary>
	''' One ORDER BY entry: the column, its direction, and the SQL column text that GetOrderString
	''' joins.
	''' </summary>
	Public Class OrderAttribute

		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			' The column text is fixed at construction; changing OrderAttributeName afterwards
			' does not update OrderAttributeString.
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub

		''' <summary>
		''' Same as the other constructor with the direction fixed to ascending.
		''' </summary>
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class

	''' <summary>
	''' SQL text of the last command built by executePrivate or GetInternalRecordCount.
	''' </summary>
	Dim scmdbuf As String
	''' <summary>
	''' Department code for the current fill, cleared by Initialize and then set by Fill or FillPage
	''' before executePrivate reads it.
	''' </summary>
	Dim AV8strDepa As String

	Dim m_WhereString As String

	''' <summary>
	''' Created once in the constructor and disposed by Cleanup after each fill or count.
	''' </summary>
	Dim dsDefault As DataStore
	Dim resourceManager As System.Resources.ResourceManager
	Dim resourceManagerTables As System.Resources.ResourceManager
	Dim connDefault As ReadWriteConnection
	Dim cmxContactsSelect1 As ReadWriteCommand
	Dim xContactsSelect1 As IDataReader
	Dim cmxContactsSelect2 As ReadWriteCommand
	Dim xContactsSelect2 As IDataReader

	Private lV8strDepa As String

	Private m_RecordCount As Integer
	Private m_CompanyID As Int64
	Private m_DepartmentID As Int64

	Private sWhereSep As String

#Region "Property xContacts.ContactCode"

	''' <summary>
	''' Each column has an IsNull flag paired with a value field; the flag, not the value, decides
	''' whether DBNull goes into the row.
	''' </summary>
	Dim m__ContactCodeIsNull As Boolean
	Dim m_ContactCode As String

#End Region

#Region "Property xContacts.ContactPosition"

	Dim m__ContactPositionIsNull As Boolean
	Dim m_ContactPosition As String

#End Region

#Region "Property xContacts.ContactFirstName"

	Dim m__ContactFirstNameIsNull As Boolean
	Dim m_ContactFirstName As String

#End Region

#Region "Property xContacts.ContactLastName"

	Dim m__ContactLastNameIsNull As Boolean
	Dim m_ContactLastName As String

#End Region

#Region "Property xContacts.ContactInitials"

	Dim m__ContactInitialsIsNull As Boolean
	Dim m_ContactInitials As String

#End Region

#Region "Property xContacts.ContactPhone1"

	Dim m__ContactPhone1IsNull As Boolean
	Dim m_ContactPhone1 As String

#End Region

#Region "Property xContacts.ContactPhone2"

	Dim m__ContactPhone2IsNull As Boolean
	Dim m_ContactPhone2 As String

#End Region

#Region "Property xContacts.ContactMobile"

	Dim m__ContactMobileIsNull As Boolean
	Dim m_ContactMobile As String

#End Region

#Region "Property xContacts.ContactFax"

	Dim m__ContactFaxIsNull As Boolean
	Dim m_ContactFax As String

#End Region

#Region "Property xContacts.ContactEmail"

	Dim m__ContactEmailIsNull As Boolean
	Dim m_ContactEmail As String

#End Region

#Region "Property xContacts.ContactNote"

	Dim m__ContactNoteIsNull As Boolean
	Dim m_ContactNote As String

#End Region

#Region "Property xContacts.ContactIsActive"

	Dim m__ContactIsActiveIsNull As Boolean


    Dim m_ContactIsActive As Boolean

#End Region

#Region "Property xContacts.CompanyID"

    Dim m__CompanyIDIsNull As Boolean

#End Region

#Region "Property xContacts.DepartmentID"

    Dim m__DepartmentIDIsNull As Boolean

#End Region

#Region "Property xContacts.DepartmentCode"

	Dim m__DepartmentCodeIsNull As Boolean
	Dim m_DepartmentCode As String

#End Region

End Class
